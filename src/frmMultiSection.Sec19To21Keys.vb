' Routes keyboard events for the Head, Context and End text boxes of sections 19 to 21 into shared
' hex-editing and ASCII-buffer helpers, choosing which per-box state to use from the current mode.
' When blnBinaryContex is set it wins and the plain arrays are used. Otherwise a checked rbSend_U
' selects the _U arrays, and for Context boxes a checked rbSend_A selects the ASCII path. Section
' n reads slot n-1 of each per-box array, and the two-dimensional space flags take a first index
' of 0 for Head, 1 for Context and 2 for End. For Sec20Context, a paste flag raised on KeyDown is
' consumed and cleared on the following KeyUp.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

#Region "变量定义区"

#End Region

    ''' <summary>
    ''' End box of section 19 uses slot 18 of the E arrays. If neither hex mode is on, nothing here
    ''' runs and the box keeps its default key handling.
    ''' </summary>
    Private Sub Sec19End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec19End.KeyDown
        If blnBinaryContex Then
            ' Ctrl is read from the live keyboard state rather than from e.Control, and And
            ' evaluates both sides before testing.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Head and End boxes empty the system clipboard on Ctrl+V instead of flagging a
                ' paste as the Context boxes do, so the user's copied content is lost for every
                ' program.
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                ' Suppressing the key press keeps Enter out of KeyPress and out of the text box
                ' itself.
                e.SuppressKeyPress = True
            Else
                ' Every other key goes to the shared one-line handler with this box's caret
                ' position, hex character count, delete count and insert-mode slots at index 18.
                OneLineHexDataChar_KeyDown(TextNowPositionE(18), HexDataCharCountE(18), deleteCountE(18), blnInsertModeE(18), Sec19End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            ' Same handling as the binary branch, but state lives in the _U arrays, so
            ' Unicode-send editing keeps its own caret, count and insert mode per box.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(18), HexDataCharCountE_U(18), deleteCountE_U(18), blnInsertModeE_U(18), Sec19End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPress passes the typed char with the same slot's caret, count and pending-space flag to
    ''' HexDataChar_KeyPress; an Enter suppressed in KeyDown never arrives here.
    ''' </summary>
    Private Sub Sec19End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec19End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec19End, e, TextNowPositionE(18), HexDataCharCountE(18), blnHasNeedAppendSpaceE(18))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec19End, e, TextNowPositionE_U(18), HexDataCharCountE_U(18), blnHasNeedAppendSpaceE_U(18))
        End If
    End Sub

    ''' <summary>
    ''' KeyUp passes the same slot plus the End-row space flags, first index 2, and the shared
    ''' blnInsertNum flag.
    ''' </summary>
    Private Sub Sec19End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec19End.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec19End, e.KeyCode, e.KeyValue, TextNowPositionE(18), HexDataCharCountE(18), blnInsertModeE(18), blnNeedInsertSpaceBehind(2, 18), blnNeedInsertSpaceBefore(2, 18), blnInsertNum)

        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec19End, e.KeyCode, e.KeyValue, TextNowPositionE_U(18), HexDataCharCountE_U(18), blnInsertModeE_U(18), blnNeedInsertSpaceBehind_U(2, 18), blnNeedInsertSpaceBefore_U(2, 18), blnInsertNum)

        End If
    End Sub

    '位置20
    Private Sub Sec20Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20Head.KeyDown
        ' Head box of section 20 follows the Sec19End pattern with slot 19 of the H arrays.
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(19), HexDataCharCountH(19), deleteCountH(19), blnInsertModeH(19), Sec20Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(19), HexDataCharCountH_U(19), deleteCountH_U(19), blnInsertModeH_U(19), Sec20Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec20Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec20Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec20Head, e, TextNowPositionH(19), HexDataCharCountH(19), blnHasNeedAppendSpaceH(19))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec20Head, e, TextNowPositionH_U(19), HexDataCharCountH_U(19), blnHasNeedAppendSpaceH_U(19))
        End If
    End Sub

    Private Sub Sec20Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20Head.KeyUp
        If blnBinaryContex Then
            ' Head rows use first index 0 of the before/after space-flag arrays.
            HexDataChar_KeyUp(Sec20Head, e.KeyCode, e.KeyValue, TextNowPositionH(19), HexDataCharCountH(19), blnInsertModeH(19), blnNeedInsertSpaceBehind(0, 19), blnNeedInsertSpaceBefore(0, 19), blnInsertNum)

        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec20Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(19), HexDataCharCountH_U(19), blnInsertModeH_U(19), blnNeedInsertSpaceBehind_U(0, 19), blnNeedInsertSpaceBefore_U(0, 19), blnInsertNum)

        End If
    End Sub

    ''' <summary>
    ''' Context boxes handle all three modes, and this is where the ASCII paste flag and ASCII
    ''' insert toggle are raised.
    ''' </summary>
    Private Sub Sec20Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20Context.KeyDown
        ' Enter calls DataEnter before any mode check, so it runs in ASCII mode or with no mode
        ' selected too; it takes the section number 20, not the array slot 19.
        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec20Context, 20)
        End If

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Context boxes let the paste go ahead and only raise blnCUBCtrlV(19); the
                ' matching KeyUp then calls HexData_CharPasteUp and clears the flag.
                blnCUBCtrlV(19) = True
            ElseIf e.KeyCode = Keys.Enter Then
                ' Enter has already reached DataEnter above; suppressing it here keeps it from
                ' KeyPress and the box.
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(19), HexDataCharCountC(19), deleteCountC(19), blnInsertModeC(19), Sec20Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(19) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(19), HexDataCharCountC_U(19), deleteCountC_U(19), blnInsertModeC_U(19), Sec20Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' The flag is raised whenever the Ctrl key itself goes down, before V is known, so the
            ' next KeyUp in ASCII mode, even releasing Ctrl alone, runs the paste path.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(19) = True
            ElseIf e.KeyCode = Keys.Insert Then
                ' Each Insert press flips the ASCII insert-mode slot, so two presses restore its
                ' earlier value.
                blnInsertModeC_A(19) = Not blnInsertModeC_A(19)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPress fires before the char is placed in the text, so the SelectionStart read below is
    ''' the position the char will go to.
    ''' </summary>
    Private Sub Sec20Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec20Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec20Context, e, TextNowPositionC(19), HexDataCharCountC(19), blnHasNeedAppendSpaceC(19))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec20Context, e, TextNowPositionC_U(19), HexDataCharCountC_U(19), blnHasNeedAppendSpaceC_U(19))
        ElseIf rbSend_A.Checked Then
            ' In ASCII mode each typed char and its caret position go to MakeOneAMem together with
            ' bData20 and slot 19 of blnASCIIMemEstablish.
            MakeOneAMem(Me.Sec20Context, e.KeyChar, Me.Sec20Context.SelectionStart, blnInsertModeC(19), bData20, blnASCIIMemEstablish(19))
        End If
    End Sub

    ''' <summary>
    ''' A pending hex paste is handled first and replaces the normal per-key cleanup for that KeyUp.
    ''' </summary>
    Private Sub Sec20Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20Context.KeyUp
        If blnBinaryContex Then
            If blnCUBCtrlV(19) Then
                HexData_CharPasteUp(TextNowPositionC(19), HexDataCharCountC(19), blnInsertModeC(19), Me.Sec20Context)
                ' Cleared after the paste handling so that only the KeyUp following a Ctrl+V takes
                ' this branch.
                blnCUBCtrlV(19) = False
            Else
                HexDataChar_KeyUp(Sec20Context, e.KeyCode, e.KeyValue, TextNowPositionC(19), HexDataCharCountC(19), blnInsertModeC(19), blnNeedInsertSpaceBehind(1, 19), blnNeedInsertSpaceBefore(1, 19), blnInsertNum)
                ' After the per-key update, the text is rescanned to the right only when nKeyDown
                ' counts two or more key-downs and marks the key as in the middle.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Me.Sec20Context)
                End If
            End If
        ElseIf rbSend_U.Checked Then
            ' Unicode-send variant of the same paste-or-key choice, using the _U arrays for slot
            ' 19.
            If blnCUBCtrlV(19) Then
                HexData_CharPasteUp(TextNowPositionC_U(19), HexDataCharCountC_U(19), blnInsertModeC_U(19), Me.Sec20Context)
                blnCUBCtrlV(19) = False
            Else
                HexDataChar_KeyUp(Sec20Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(19), HexDataCharCountC_U(19), blnInsertModeC_U(19), blnNeedInsertSpaceBehind_U(1, 19), blnNeedInsertSpaceBefore_U(1, 19), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Me.Sec20Context)
                End If
            End If
        ElseIf rbSend_A.Checked Then
            If blnCACtrlV(19) Then
                ' Cleared before the work below, so an exception there cannot make the next KeyUp
                ' repeat the paste.
                blnCACtrlV(19) = False
                ' MakeACtrlVMem receives the box, its caret position, the insert-mode slot,
                ' bData20 and the established flag.
                MakeACtrlVMem(Me.Sec20Context, Me.Sec20Context.SelectionStart, blnInsertModeC(19), bData20, blnASCIIMemEstablish(19))
                ' The box text is then re-encoded and tested in a fixed order: Traditional,
                ' Simplified, ASCII, then Unicode. The first test that passes sets bData20 and its
                ' send button, so text valid in several forms takes the earliest.
                If isTraditional(CStr2TBinA(Sec20Context.Text)) Then
                    bData20 = CStr2TBinA(Sec20Context.Text)
                    rbSend_T.Checked = True
                ElseIf isSimplified(CStr2SBinA(Sec20Context.Text)) Then
                    bData20 = CStr2SBinA(Sec20Context.Text)
                    rbSend_S.Checked = True
                ElseIf isASCII(CStr2ABinA(Sec20Context.Text)) Then
                    bData20 = CStr2ABinA(Sec20Context.Text)
                Else
                    ' Falling through to Unicode checks rbSend_U, so later key events on this box
                    ' take the _U hex branches unless blnBinaryContex is set.
                    bData20 = CStr2UBinA(Sec20Context.Text)
                    rbSend_U.Checked = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' End box of section 20 uses slot 19 of the E arrays and End-row space flags at first index 2.
    ''' </summary>
    Private Sub Sec20End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20End.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE(19), HexDataCharCountE(19), deleteCountE(19), blnInsertModeE(19), Sec20End, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(19), HexDataCharCountE_U(19), deleteCountE_U(19), blnInsertModeE_U(19), Sec20End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same KeyPress routing as the other End box, with slot 19.
    ''' </summary>
    Private Sub Sec20End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec20End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec20End, e, TextNowPositionE(19), HexDataCharCountE(19), blnHasNeedAppendSpaceE(19))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec20End, e, TextNowPositionE_U(19), HexDataCharCountE_U(19), blnHasNeedAppendSpaceE_U(19))
        End If
    End Sub

    Private Sub Sec20End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec20End.KeyUp
        If blnBinaryContex Then
            ' End-row flags at (2, 19) pair with the E arrays at slot 19; both indexes must change
            ' together if the box moves.
            HexDataChar_KeyUp(Sec20End, e.KeyCode, e.KeyValue, TextNowPositionE(19), HexDataCharCountE(19), blnInsertModeE(19), blnNeedInsertSpaceBehind(2, 19), blnNeedInsertSpaceBefore(2, 19), blnInsertNum)

        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec20End, e.KeyCode, e.KeyValue, TextNowPositionE_U(19), HexDataCharCountE_U(19), blnInsertModeE_U(19), blnNeedInsertSpaceBehind_U(2, 19), blnNeedInsertSpaceBefore_U(2, 19), blnInsertNum)

        End If
    End Sub

    ''' <summary>
    ''' Head box of section 21 uses slot 20 of the H arrays; the Ctrl+V and Enter rules match the
    ''' other Head boxes.
    ''' </summary>
    Private Sub Sec21Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec21Head.KeyDown
        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH(20), HexDataCharCountH(20), deleteCountH(20), blnInsertModeH(20), Sec21Head, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionH_U(20), HexDataCharCountH_U(20), deleteCountH_U(20), blnInsertModeH_U(20), Sec21Head, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub

    Private Sub Sec21Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec21Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec21Head, e, TextNowPositionH(20), HexDataCharCountH(20), blnHasNeedAppendSpaceH(20))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec21Head, e, TextNowPositionH_U(20), HexDataCharCountH_U(20), blnHasNeedAppendSpaceH_U(20))
        End If
    End Sub

    Private Sub Sec21Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec21Head.KeyUp
        If blnBinaryContex Then
            ' Head-row space flags for section 21 sit at (0, 20).
            HexDataChar_KeyUp(Sec21Head, e.KeyCode, e.KeyValue, TextNowPositionH(20), HexDataCharCountH(20), blnInsertModeH(20), blnNeedInsertSpaceBehind(0, 20), blnNeedInsertSpaceBefore(0, 20), blnInsertNum)

        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec21Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(20), HexDataCharCountH_U(20), blnInsertModeH_U(20), blnNeedInsertSpaceBehind_U(0, 20), blnNeedInsertSpaceBefore_U(0, 20), blnInsertNum)

        End If
    End Sub

    ''' <summary>
    ''' Mirrors Sec20Context for section 21, with slot 20, bData21 and DataEnter called with 21.
    ''' </summary>
    Private Sub Sec21Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec21Context.KeyDown
        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec21Context, 21)
        End If

        If blnBinaryContex Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' blnCUBCtrlV(20) is raised here for a later KeyUp to consume, as
                ' Sec20Context_KeyUp does for slot 19.
                blnCUBCtrlV(20) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(20), HexDataCharCountC(20), deleteCountC(20), blnInsertModeC(20), Sec21Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_U.Checked Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(20) = True
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(20), HexDataCharCountC_U(20), deleteCountC_U(20), blnInsertModeC_U(20), Sec21Context, e.KeyCode, e.KeyValue)
            End If
        ElseIf rbSend_A.Checked Then
            ' Same Ctrl rule as section 20: pressing Ctrl alone raises blnCACtrlV(20).
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(20) = True
            ElseIf e.KeyCode = Keys.Insert Then
                blnInsertModeC_A(20) = Not blnInsertModeC_A(20)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Routing matches Sec20Context_KeyPress, shifted to slot 20.
    ''' </summary>
    Private Sub Sec21Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec21Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec21Context, e, TextNowPositionC(20), HexDataCharCountC(20), blnHasNeedAppendSpaceC(20))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec21Context, e, TextNowPositionC_U(20), HexDataCharCountC_U(20), blnHasNeedAppendSpaceC_U(20))
        ElseIf rbSend_A.Checked Then
            ' ASCII keystrokes for section 21 go to MakeOneAMem with bData21 and slot 20 of the
            ' insert-mode and established flags.
            MakeOneAMem(Me.Sec21Context, e.KeyChar, Me.Sec21Context.SelectionStart, blnInsertModeC(20), bData21, blnASCIIMemEstablish(20))
        End If
    End Sub
End Class
