' Routes key events from the head, context and end text boxes of sections 7 to 9 to shared
' hex-entry and ASCII-entry helpers, picking per-box state by a zero-based index (section 7 uses
' 6, section 8 uses 7, section 9 uses 8). blnBinaryContex chooses the arrays without a suffix;
' otherwise rbSend_U chooses the _U arrays, and only the context boxes also handle rbSend_A. For
' each key, KeyDown filters or flags it, KeyPress passes the character to HexDataChar_KeyPress,
' and KeyUp runs HexDataChar_KeyUp against the same position, count and insert-mode entries. A
' Ctrl+V flag raised in a context box's KeyDown is consumed and cleared in its KeyUp, so the paste
' is processed once the key is released.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Finishes a keystroke in the section 7 context box: either it completes a pending paste, or
    ''' it passes the released key to HexDataChar_KeyUp and may rescan to the right.
    ''' </summary>
    Private Sub Sec7Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7Context.KeyUp

        ' In binary mode the context state is read from the unsuffixed C arrays at index 6. The
        ' space flags use first index 1, which these handlers give to context boxes (0 for head, 2
        ' for end).
        If blnBinaryContex Then

            ' blnCUBCtrlV(6) marks a paste made in this box. Sec8Context_KeyDown raises the
            ' matching flag for index 7 on Ctrl+V, and the paste is then rebuilt here instead of
            ' being handled as an ordinary key.
            If blnCUBCtrlV(6) Then
                HexData_CharPasteUp(TextNowPositionC(6), HexDataCharCountC(6), blnInsertModeC(6), Sec7Context)
                ' The flag is cleared after the paste so that the next key release takes the
                ' normal HexDataChar_KeyUp path.
                blnCUBCtrlV(6) = False
            Else

                HexDataChar_KeyUp(Sec7Context, e.KeyCode, e.KeyValue, TextNowPositionC(6), HexDataCharCountC(6), blnInsertModeC(6), blnNeedInsertSpaceBehind(1, 6), blnNeedInsertSpaceBefore(1, 6), blnInsertNum)

                ' HexData_CharScanToRight runs only when nKeyDown reports a count of at least 2
                ' and bKeyInMiddle is set. VB's And evaluates both sides here.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec7Context)
                End If
            End If
        Else

            ' Unicode mode repeats the binary steps but uses the _U arrays at the same index, so
            ' the two modes keep separate cursor and count bookkeeping.
            If rbSend_U.Checked Then

                If blnCUBCtrlV(6) Then
                    HexData_CharPasteUp(TextNowPositionC_U(6), HexDataCharCountC_U(6), blnInsertModeC_U(6), Sec7Context)
                    blnCUBCtrlV(6) = False
                Else

                    HexDataChar_KeyUp(Sec7Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(6), HexDataCharCountC_U(6), blnInsertModeC_U(6), blnNeedInsertSpaceBehind_U(1, 6), blnNeedInsertSpaceBefore_U(1, 6), blnInsertNum)

                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                        HexData_CharScanToRight(Sec7Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then

                ' ASCII-mode paste: the flag is cleared first, MakeACtrlVMem updates bData7 from
                ' the pasted text, and the encoding checks that follow then rebuild bData7 from
                ' the whole box.
                If blnCACtrlV(6) Then
                    blnCACtrlV(6) = False
                    MakeACtrlVMem(Sec7Context, Sec7Context.SelectionStart, blnInsertModeC(6), bData7, blnASCIIMemEstablish(6))
                    ' The encodings are tried in a fixed order: Traditional, then Simplified, then
                    ' ASCII, then Unicode as the fallback. The first test that passes sets bData7
                    ' and the send radio button. For example, text that passes isSimplified but
                    ' not isTraditional switches to rbSend_S.
                    If isTraditional(CStr2TBinA(Sec7Context.Text)) Then
                        bData7 = CStr2TBinA(Sec7Context.Text)
                        rbSend_T.Checked = True
                    ElseIf isSimplified(CStr2SBinA(Sec7Context.Text)) Then
                        bData7 = CStr2SBinA(Sec7Context.Text)
                        rbSend_S.Checked = True
                    ElseIf isASCII(CStr2ABinA(Sec7Context.Text)) Then
                        bData7 = CStr2ABinA(Sec7Context.Text)
                    Else
                        bData7 = CStr2UBinA(Sec7Context.Text)
                        rbSend_U.Checked = True
                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Key filtering for the section 7 end box, using the E arrays at index 6. In modes other than
    ''' binary and rbSend_U nothing is handled, so the box keeps its default key behaviour.
    ''' </summary>
    Private Sub Sec7End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7End.KeyDown

        If blnBinaryContex Then

            ' Ctrl+V empties the clipboard here instead of raising a paste flag as the context
            ' boxes do, so the paste keystroke has no clipboard text to insert.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                ' The integer 1 converts to True. Suppressing the key press keeps Enter from
                ' reaching the box, so no line break is inserted.
                e.SuppressKeyPress = 1
            ElseIf e.KeyCode = Keys.Delete Then
                ' Delete takes the same OneLineHexDataChar_KeyDown call as every key not caught
                ' above, including its deleteCountE(6) entry.
                OneLineHexDataChar_KeyDown(TextNowPositionE(6), HexDataCharCountE(6), deleteCountE(6), blnInsertModeE(6), Sec7End, e.KeyCode, e.KeyValue)
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE(6), HexDataCharCountE(6), deleteCountE(6), blnInsertModeE(6), Sec7End, e.KeyCode, e.KeyValue)
            End If
        Else

            ' The Unicode branch mirrors the binary one with the _U arrays. There is no rbSend_A
            ' branch, so in ASCII mode the end box receives keys unfiltered.
            If rbSend_U.Checked Then


                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = 1
                ElseIf e.KeyCode = Keys.Delete Then
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(6), HexDataCharCountE_U(6), deleteCountE_U(6), blnInsertModeE_U(6), Sec7End, e.KeyCode, e.KeyValue)
                Else

                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(6), HexDataCharCountE_U(6), deleteCountE_U(6), blnInsertModeE_U(6), Sec7End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Passes typed characters to HexDataChar_KeyPress together with the end box's position, count
    ''' and append-space flag. In ASCII and other modes the character is left alone.
    ''' </summary>
    Private Sub Sec7End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec7End.KeyPress
        If blnBinaryContex Then

            HexDataChar_KeyPress(Sec7End, e, TextNowPositionE(6), HexDataCharCountE(6), blnHasNeedAppendSpaceE(6))

        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec7End, e, TextNowPositionE_U(6), HexDataCharCountE_U(6), blnHasNeedAppendSpaceE_U(6))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Completes the keystroke for the section 7 end box. The space flags use first index 2 (end
    ''' box) and second index 6 (section 7).
    ''' </summary>
    Private Sub Sec7End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7End.KeyUp
        If blnBinaryContex Then

            HexDataChar_KeyUp(Sec7End, e.KeyCode, e.KeyValue, TextNowPositionE(6), HexDataCharCountE(6), blnInsertModeE(6), blnNeedInsertSpaceBehind(2, 6), blnNeedInsertSpaceBefore(2, 6), blnInsertNum)
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyUp(Sec7End, e.KeyCode, e.KeyValue, TextNowPositionE_U(6), HexDataCharCountE_U(6), blnInsertModeE_U(6), blnNeedInsertSpaceBehind_U(2, 6), blnNeedInsertSpaceBefore_U(2, 6), blnInsertNum)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The head box of section 8 uses the H arrays at index 7. Its KeyDown filtering matches the
    ''' end boxes: clear the clipboard on Ctrl+V, swallow Enter, and send all other keys to
    ''' OneLineHexDataChar_KeyDown.
    ''' </summary>
    Private Sub Sec8Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8Head.KeyDown
        If blnBinaryContex Then

            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = 1
            ElseIf e.KeyCode = Keys.Delete Then
                OneLineHexDataChar_KeyDown(TextNowPositionH(7), HexDataCharCountH(7), deleteCountH(7), blnInsertModeH(7), Sec8Head, e.KeyCode, e.KeyValue)

            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(7), HexDataCharCountH(7), deleteCountH(7), blnInsertModeH(7), Sec8Head, e.KeyCode, e.KeyValue)
            End If
        Else

            If rbSend_U.Checked Then


                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = 1
                ElseIf e.KeyCode = Keys.Delete Then
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(7), HexDataCharCountH_U(7), deleteCountH_U(7), blnInsertModeH_U(7), Sec8Head, e.KeyCode, e.KeyValue)

                Else

                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(7), HexDataCharCountH_U(7), deleteCountH_U(7), blnInsertModeH_U(7), Sec8Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' In Unicode mode the position, count and append-space flag come from the _U arrays.
    ''' </summary>
    Private Sub Sec8Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec8Head.KeyPress
        ' Binary mode uses the unsuffixed H entries at index 7. With neither binary mode nor
        ' rbSend_U checked, the character is not intercepted.
        If blnBinaryContex Then

            HexDataChar_KeyPress(Sec8Head, e, TextNowPositionH(7), HexDataCharCountH(7), blnHasNeedAppendSpaceH(7))
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec8Head, e, TextNowPositionH_U(7), HexDataCharCountH_U(7), blnHasNeedAppendSpaceH_U(7))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Head boxes use first index 0 in the space-flag arrays, so this call reads
    ''' blnNeedInsertSpaceBehind(0, 7) and blnNeedInsertSpaceBefore(0, 7).
    ''' </summary>
    Private Sub Sec8Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8Head.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec8Head, e.KeyCode, e.KeyValue, TextNowPositionH(7), HexDataCharCountH(7), blnInsertModeH(7), blnNeedInsertSpaceBehind(0, 7), blnNeedInsertSpaceBefore(0, 7), blnInsertNum)

        Else
            If rbSend_U.Checked Then


                HexDataChar_KeyUp(Sec8Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(7), HexDataCharCountH_U(7), blnInsertModeH_U(7), blnNeedInsertSpaceBehind_U(0, 7), blnNeedInsertSpaceBefore_U(0, 7), blnInsertNum)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 8 context box. It is the only box here whose KeyDown reacts to Enter outside the
    ''' mode branches, and the only one with an ASCII-mode branch.
    ''' </summary>
    Private Sub Sec8Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' DataEnter runs on every Enter in every mode before the mode checks. It receives the
            ' 1-based section number 8, while the arrays use index 7. In binary and Unicode mode
            ' Enter is then also suppressed, but in ASCII mode it is not.
            DataEnter(Sec8Context, 8)
        End If

        If blnBinaryContex Then

            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Instead of clearing the clipboard, a paste here only raises blnCUBCtrlV(7).
                ' Sec8Context_KeyUp then calls HexData_CharPasteUp after the default paste has
                ' changed the text.
                blnCUBCtrlV(7) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = 1
            ElseIf e.KeyCode = Keys.Delete Then

                OneLineHexDataChar_KeyDown(TextNowPositionC(7), HexDataCharCountC(7), deleteCountC(7), blnInsertModeC(7), Sec8Context, e.KeyCode, e.KeyValue)

            Else

                OneLineHexDataChar_KeyDown(TextNowPositionC(7), HexDataCharCountC(7), deleteCountC(7), blnInsertModeC(7), Sec8Context, e.KeyCode, e.KeyValue)

            End If
        Else

            If rbSend_U.Checked Then


                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    blnCUBCtrlV(7) = True

                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = 1
                ElseIf e.KeyCode = Keys.Delete Then
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(7), HexDataCharCountC_U(7), deleteCountC_U(7), blnInsertModeC_U(7), Sec8Context, e.KeyCode, e.KeyValue)
                Else

                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(7), HexDataCharCountC_U(7), deleteCountC_U(7), blnInsertModeC_U(7), Sec8Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then

                ' Any press of the Control key on its own sets blnCACtrlV(7), even without V. As a
                ' result, the next key release in ASCII mode runs the paste and encoding detection
                ' path.
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(7) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    ' Insert flips blnInsertModeC_A(7). The ASCII KeyPress and KeyUp calls below
                    ' pass blnInsertModeC(7) instead.
                    blnInsertModeC_A(7) = Not blnInsertModeC_A(7)
                End If

            End If
        End If

    End Sub

    Private Sub Sec8Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec8Context.KeyPress
        If blnBinaryContex Then

            HexDataChar_KeyPress(Sec8Context, e, TextNowPositionC(7), HexDataCharCountC(7), blnHasNeedAppendSpaceC(7))
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec8Context, e, TextNowPositionC_U(7), HexDataCharCountC_U(7), blnHasNeedAppendSpaceC_U(7))
            ElseIf rbSend_A.Checked Then
                ' In ASCII mode each typed character goes to MakeOneAMem with the caret position.
                ' This updates bData8 and the blnASCIIMemEstablish(7) flag, and no hex filtering
                ' is applied.
                MakeOneAMem(Sec8Context, e.KeyChar, Sec8Context.SelectionStart, blnInsertModeC(7), bData8, blnASCIIMemEstablish(7))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Sec7Context_KeyUp but at index 7 with bData8. Pending pastes are handled first,
    ''' otherwise the key release goes to HexDataChar_KeyUp and may trigger a rescan.
    ''' </summary>
    Private Sub Sec8Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8Context.KeyUp
        If blnBinaryContex Then

            If blnCUBCtrlV(7) Then
                HexData_CharPasteUp(TextNowPositionC(7), HexDataCharCountC(7), blnInsertModeC(7), Sec8Context)
                blnCUBCtrlV(7) = False
            Else

                HexDataChar_KeyUp(Sec8Context, e.KeyCode, e.KeyValue, TextNowPositionC(7), HexDataCharCountC(7), blnInsertModeC(7), blnNeedInsertSpaceBehind(1, 7), blnNeedInsertSpaceBefore(1, 7), blnInsertNum)

                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec8Context)
                End If
            End If
        Else

            If rbSend_U.Checked Then

                If blnCUBCtrlV(7) Then
                    HexData_CharPasteUp(TextNowPositionC_U(7), HexDataCharCountC_U(7), blnInsertModeC_U(7), Sec8Context)
                    blnCUBCtrlV(7) = False
                Else

                    HexDataChar_KeyUp(Sec8Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(7), HexDataCharCountC_U(7), blnInsertModeC_U(7), blnNeedInsertSpaceBehind_U(1, 7), blnNeedInsertSpaceBefore_U(1, 7), blnInsertNum)

                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                        HexData_CharScanToRight(Sec8Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then

                ' The ASCII paste flag is cleared before the rebuild, so an exception inside
                ' MakeACtrlVMem or the encoding checks cannot leave it set for the next key
                ' release.
                If blnCACtrlV(7) Then
                    blnCACtrlV(7) = False
                    MakeACtrlVMem(Sec8Context, Sec8Context.SelectionStart, blnInsertModeC(7), bData8, blnASCIIMemEstablish(7))
                    ' The same first-match order decides the mode: Traditional, Simplified, ASCII,
                    ' then Unicode. Only the ASCII result keeps rbSend_A checked.
                    If isTraditional(CStr2TBinA(Sec8Context.Text)) Then
                        bData8 = CStr2TBinA(Sec8Context.Text)
                        rbSend_T.Checked = True
                    ElseIf isSimplified(CStr2SBinA(Sec8Context.Text)) Then
                        bData8 = CStr2SBinA(Sec8Context.Text)
                        rbSend_S.Checked = True
                    ElseIf isASCII(CStr2ABinA(Sec8Context.Text)) Then
                        bData8 = CStr2ABinA(Sec8Context.Text)
                    Else
                        bData8 = CStr2UBinA(Sec8Context.Text)
                        rbSend_U.Checked = True
                    End If

                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 8 end box, using the E arrays at index 7 and following the same filtering as
    ''' Sec7End_KeyDown.
    ''' </summary>
    Private Sub Sec8End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8End.KeyDown

        If blnBinaryContex Then

            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = 1
            ElseIf e.KeyCode = Keys.Delete Then

                OneLineHexDataChar_KeyDown(TextNowPositionE(7), HexDataCharCountE(7), deleteCountE(7), blnInsertModeE(7), Sec8End, e.KeyCode, e.KeyValue)

            Else

                OneLineHexDataChar_KeyDown(TextNowPositionE(7), HexDataCharCountE(7), deleteCountE(7), blnInsertModeE(7), Sec8End, e.KeyCode, e.KeyValue)
            End If
        Else

            If rbSend_U.Checked Then


                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = 1
                ElseIf e.KeyCode = Keys.Delete Then

                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(7), HexDataCharCountE_U(7), deleteCountE_U(7), blnInsertModeE_U(7), Sec8End, e.KeyCode, e.KeyValue)

                Else


                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(7), HexDataCharCountE_U(7), deleteCountE_U(7), blnInsertModeE_U(7), Sec8End, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards typed characters only in binary mode or Unicode mode. Each mode keeps its own
    ''' append-space flag, blnHasNeedAppendSpaceE versus blnHasNeedAppendSpaceE_U.
    ''' </summary>
    Private Sub Sec8End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec8End.KeyPress
        If blnBinaryContex Then

            HexDataChar_KeyPress(Sec8End, e, TextNowPositionE(7), HexDataCharCountE(7), blnHasNeedAppendSpaceE(7))
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec8End, e, TextNowPositionE_U(7), HexDataCharCountE_U(7), blnHasNeedAppendSpaceE_U(7))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses end-box space flags at (2, 7) in binary mode and at the matching _U entries in Unicode
    ''' mode.
    ''' </summary>
    Private Sub Sec8End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec8End.KeyUp
        If blnBinaryContex Then

            HexDataChar_KeyUp(Sec8End, e.KeyCode, e.KeyValue, TextNowPositionE(7), HexDataCharCountE(7), blnInsertModeE(7), blnNeedInsertSpaceBehind(2, 7), blnNeedInsertSpaceBefore(2, 7), blnInsertNum)

        Else

            If rbSend_U.Checked Then

                HexDataChar_KeyUp(Sec8End, e.KeyCode, e.KeyValue, TextNowPositionE_U(7), HexDataCharCountE_U(7), blnInsertModeE_U(7), blnNeedInsertSpaceBehind_U(2, 7), blnNeedInsertSpaceBefore_U(2, 7), blnInsertNum)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 9 head box, using the H arrays at index 8. It follows the same pattern as the other
    ''' head boxes: clear the clipboard on Ctrl+V, suppress Enter, and pass every other key on.
    ''' </summary>
    Private Sub Sec9Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9Head.KeyDown
        If blnBinaryContex Then

            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = 1
            ElseIf e.KeyCode = Keys.Delete Then
                OneLineHexDataChar_KeyDown(TextNowPositionH(8), HexDataCharCountH(8), deleteCountH(8), blnInsertModeH(8), Sec9Head, e.KeyCode, e.KeyValue)

            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(8), HexDataCharCountH(8), deleteCountH(8), blnInsertModeH(8), Sec9Head, e.KeyCode, e.KeyValue)
            End If
        Else

            If rbSend_U.Checked Then


                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = 1
                ElseIf e.KeyCode = Keys.Delete Then
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(8), HexDataCharCountH_U(8), deleteCountH_U(8), blnInsertModeH_U(8), Sec9Head, e.KeyCode, e.KeyValue)
                Else


                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(8), HexDataCharCountH_U(8), deleteCountH_U(8), blnInsertModeH_U(8), Sec9Head, e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards characters with the index 8 head entries. Position and count are shared with this
    ''' box's KeyDown and KeyUp calls for the same mode.
    ''' </summary>
    Private Sub Sec9Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec9Head.KeyPress
        If blnBinaryContex Then

            HexDataChar_KeyPress(Sec9Head, e, TextNowPositionH(8), HexDataCharCountH(8), blnHasNeedAppendSpaceH(8))
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec9Head, e, TextNowPositionH_U(8), HexDataCharCountH_U(8), blnHasNeedAppendSpaceH_U(8))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The KeyUp call ends the keystroke for the section 9 head box with space flags at (0, 8).
    ''' There is no paste flag or rescan step, because those belong only to context boxes.
    ''' </summary>
    Private Sub Sec9Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec9Head.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec9Head, e.KeyCode, e.KeyValue, TextNowPositionH(8), HexDataCharCountH(8), blnInsertModeH(8), blnNeedInsertSpaceBehind(0, 8), blnNeedInsertSpaceBefore(0, 8), blnInsertNum)
        Else
            If rbSend_U.Checked Then


                HexDataChar_KeyUp(Sec9Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(8), HexDataCharCountH_U(8), blnInsertModeH_U(8), blnNeedInsertSpaceBehind_U(0, 8), blnNeedInsertSpaceBefore_U(0, 8), blnInsertNum)

            End If
        End If
    End Sub

End Class
