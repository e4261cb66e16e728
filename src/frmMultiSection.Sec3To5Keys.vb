' Keyboard handlers for the head, body ("Context") and end text boxes of sections 3 to 5 send each
' key event to shared hex-editing or ASCII helpers. The set of state arrays depends on the mode:
' the plain arrays when blnBinaryContex is set, the _U arrays when rbSend_U is checked, and for
' body boxes an ASCII path when rbSend_A is checked. Each box uses one slot of those arrays (index
' 2 for section 3, 3 for section 4, 4 for section 5), and the two-dimensional space flags add a
' row for the box (0 head, 1 body, 2 end). KeyDown catches Ctrl+V and Enter and forwards other
' keys, KeyPress hands on typed characters, and KeyUp finishes the edit; a paste is carried from
' KeyDown to KeyUp by the section's blnCUBCtrlV or blnCACtrlV flag. Head and end boxes react only
' in binary mode or with rbSend_U checked, and an ASCII paste in a body box re-encodes its text
' and may switch the send radio button.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key-up for section 3's end box uses index 2 of the E arrays and row 2 (end) of the space
    ''' flags, so the flag read is blnNeedInsertSpaceBehind(2, 2).
    ''' </summary>
    Private Sub Sec3End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec3End.KeyUp

        ' Binary mode is tested first, so it wins over whichever send radio button is checked; the
        ' _U state is only touched when binary mode is off.
        If blnBinaryContex = True Then
            HexDataChar_KeyUp(Sec3End, e.KeyCode, e.KeyValue, TextNowPositionE(2), HexDataCharCountE(2), blnInsertModeE(2), blnNeedInsertSpaceBehind(2, 2), blnNeedInsertSpaceBefore(2, 2), blnInsertNum)
        Else

            If rbSend_U.Checked Then
                HexDataChar_KeyUp(Sec3End, e.KeyCode, e.KeyValue, TextNowPositionE_U(2), HexDataCharCountE_U(2), blnInsertModeE_U(2), blnNeedInsertSpaceBehind_U(2, 2), blnNeedInsertSpaceBefore_U(2, 2), blnInsertNum)
            Else

                '结尾不加数据，因此没有ASCII格式
            End If

        End If


    End Sub

    ''' <summary>
    ''' Section 4's head box uses slot 3 of the H arrays and CZero slot 6; across these handlers
    ''' CZero runs Sec4Head 6, Sec4Context 7, Sec4End 8, Sec5Head 9, Sec5Context 10, three slots per
    ''' section in head, body, end order.
    ''' </summary>
    Private Sub Sec4Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4Head.KeyDown


        If blnBinaryContex = True Then
            ' Ctrl+V is taken over here: this box's CZero slot is zeroed and, as in every head and
            ' end box, nothing is pasted.
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                CZero(6) = 0
                'CUMode No.6 CTRL+V按下，转入按字符复制模式 CZero=0

                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                ' SuppressKeyPress also marks the event handled, so no KeyPress follows and
                ' neither the box nor HexDataChar_KeyPress ever receives the Enter character.
                e.SuppressKeyPress = True
            Else
                ' Every key that is neither Ctrl+V nor Enter is forwarded with slot 3 of
                ' TextNowPositionH, HexDataCharCountH, deleteCountH and blnInsertModeH.
                OneLineHexDataChar_KeyDown(TextNowPositionH(3), HexDataCharCountH(3), deleteCountH(3), blnInsertModeH(3), Sec4Head, e.KeyCode, e.KeyValue)
            End If
        Else
            ' The _U branch repeats the binary handling with the _U arrays, so binary-mode and
            ' Unicode-mode edits of the same box keep separate cursor, count and insert state.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    CZero(6) = 0
                    'CUMode No.6 CTRL+V按下，转入按字符复制模式 CZero=0

                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(3), HexDataCharCountH_U(3), deleteCountH_U(3), blnInsertModeH_U(3), Sec4Head, e.KeyCode, e.KeyValue)
                End If
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyPress fires before the box inserts the character, so HexDataChar_KeyPress can act on it
    ''' through e before it reaches the text.
    ''' </summary>
    Private Sub Sec4Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec4Head.KeyPress
        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec4Head, e, TextNowPositionH(3), HexDataCharCountH(3), blnHasNeedAppendSpaceH(3))
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec4Head, e, TextNowPositionH_U(3), HexDataCharCountH_U(3), blnHasNeedAppendSpaceH_U(3))
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyUp runs after the box has applied the key and reads row 0 (head) of the space-flag arrays
    ''' at column 3; blnInsertNum is one flag shared by every box here.
    ''' </summary>
    Private Sub Sec4Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4Head.KeyUp

        If blnBinaryContex = True Then
            HexDataChar_KeyUp(Sec4Head, e.KeyCode, e.KeyValue, TextNowPositionH(3), HexDataCharCountH(3), blnInsertModeH(3), blnNeedInsertSpaceBehind(0, 3), blnNeedInsertSpaceBefore(0, 3), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyUp(Sec4Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(3), HexDataCharCountH_U(3), blnInsertModeH_U(3), blnNeedInsertSpaceBehind_U(0, 3), blnNeedInsertSpaceBefore_U(0, 3), blnInsertNum)
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub
    ''' <summary>
    ''' Enter goes to DataEnter with the section number 4, not the array index 3, before any mode
    ''' test, so it runs in binary, Unicode and ASCII modes alike.
    ''' </summary>
    Private Sub Sec4Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4Context.KeyDown

        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec4Context, 4)
        End If


        If blnBinaryContex = True Then
            ' Unlike the head and end boxes, the body box keeps the clipboard and only raises
            ' blnCUBCtrlV(3), so the box pastes normally and Sec4Context_KeyUp then reworks the
            ' pasted text.
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then

                CZero(7) = 0
                'CUMode No.7 CTRL+V按下，转入按字符复制模式 CZero=0
                blnCUBCtrlV(3) = True

            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' Other keys use slot 3 of the C (body) arrays, separate from the head's H and the
                ' end's E slots of the same section.
                OneLineHexDataChar_KeyDown(TextNowPositionC(3), HexDataCharCountC(3), deleteCountC(3), blnInsertModeC(3), Sec4Context, e.KeyCode, e.KeyValue)
            End If

        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then

                    CZero(7) = 0
                    'CUMode No.7 CTRL+V按下，转入按字符复制模式 CZero=0
                    blnCUBCtrlV(3) = True

                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(3), HexDataCharCountC_U(3), deleteCountC_U(3), blnInsertModeC_U(3), Sec4Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then
                ' Keys.ControlKey is the Ctrl key itself, so blnCACtrlV(3) is raised on any Ctrl
                ' press, before V is known; the next KeyUp of this box in ASCII mode consumes the
                ' flag, which for Ctrl+V is the V release.
                If e.KeyCode = Keys.ControlKey Then
                    'CUMode No.8 CTRL按下，转入按ASCII字符复制模式CZero=0
                    blnCACtrlV(3) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    ' Insert flips blnInsertModeC_A(3), a flag kept apart from the binary and _U
                    ' insert-mode arrays.
                    blnInsertModeC_A(3) = Not blnInsertModeC_A(3)
                End If
            End If


        End If
    End Sub
    Private Sub Sec4Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec4Context.KeyPress

        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec4Context, e, TextNowPositionC(3), HexDataCharCountC(3), blnHasNeedAppendSpaceC(3))
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec4Context, e, TextNowPositionC_U(3), HexDataCharCountC_U(3), blnHasNeedAppendSpaceC_U(3))

            ElseIf rbSend_A.Checked Then
                ' Each typed character goes to MakeOneAMem with the caret position; since KeyPress
                ' comes before insertion, SelectionStart is where the character will land. bData4
                ' is the section's byte array, also rebuilt on paste in KeyUp.
                MakeOneAMem(Sec4Context, e.KeyChar, Sec4Context.SelectionStart, blnInsertModeC(3), bData4, blnASCIIMemEstablish(3))
            End If
        End If
    End Sub
    Private Sub Sec4Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4Context.KeyUp

        If blnBinaryContex = True Then
            If blnCUBCtrlV(3) = True Then
                ' A pending paste is finished as one block by HexData_CharPasteUp instead of the
                ' per-key HexDataChar_KeyUp; clearing the flag right after means only this one
                ' KeyUp takes the paste path.
                HexData_CharPasteUp(TextNowPositionC(3), HexDataCharCountC(3), blnInsertModeC(3), Sec4Context)
                blnCUBCtrlV(3) = False
            Else
                HexDataChar_KeyUp(Sec4Context, e.KeyCode, e.KeyValue, TextNowPositionC(3), HexDataCharCountC(3), blnInsertModeC(3), blnNeedInsertSpaceBehind(1, 3), blnNeedInsertSpaceBefore(1, 3), blnInsertNum)
                ' HexData_CharScanToRight runs only when nKeyDown reports iKeyDown of 2 or more
                ' together with bKeyInMiddle; with iKeyDown at 1 it is skipped even if
                ' bKeyInMiddle is set.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then

                    HexData_CharScanToRight(Sec4Context)
                End If
            End If
        Else
            If rbSend_U.Checked Then
                If blnCUBCtrlV(3) = True Then
                    HexData_CharPasteUp(TextNowPositionC_U(3), HexDataCharCountC_U(3), blnInsertModeC_U(3), Sec4Context)
                    blnCUBCtrlV(3) = False
                Else
                    HexDataChar_KeyUp(Sec4Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(3), HexDataCharCountC_U(3), blnInsertModeC_U(3), blnNeedInsertSpaceBehind_U(1, 3), blnNeedInsertSpaceBefore_U(1, 3), blnInsertNum)
                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then

                        HexData_CharScanToRight(Sec4Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then
                If blnCACtrlV(3) = True Then
                    blnCACtrlV(3) = False
                    ' By KeyUp the pasted text is already in Sec4Context.Text, so MakeACtrlVMem
                    ' sees the caret after the pasted text rather than before it.
                    MakeACtrlVMem(Sec4Context, Sec4Context.SelectionStart, blnInsertModeC(3), bData4, blnASCIIMemEstablish(3))
                    ' The whole text is tried as traditional, then simplified, then ASCII, each
                    ' time by converting with CStr2TBinA, CStr2SBinA or CStr2ABinA and testing the
                    ' bytes; the first match is stored in bData4, and with no match the CStr2UBinA
                    ' result is used. Traditional selects rbSend_T, simplified rbSend_S, Unicode
                    ' rbSend_U, and ASCII leaves the radio as it is. After a switch to rbSend_U
                    ' this box's next keys take the hex _U branches; after rbSend_T or rbSend_S
                    ' none of the body-box branches here run.
                    Dim bA() As Byte = CStr2TBinA(Sec4Context.Text) : If isTraditional(bA) Then : bData4 = CStr2TBinA(Sec4Context.Text) : rbSend_T.Checked = True : Else _
                        : bA = CStr2SBinA(Sec4Context.Text) : If isSimplified(bA) Then : bData4 = CStr2SBinA(Sec4Context.Text) : rbSend_S.Checked = True : Else : bA = CStr2ABinA(Sec4Context.Text) : If isASCII(bA) Then : bData4 = CStr2ABinA(Sec4Context.Text) : Else : bData4 = CStr2UBinA(Sec4Context.Text) : rbSend_U.Checked = True : End If : End If : End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 4's end box uses slot 3 of the E arrays and CZero slot 8; Enter is swallowed as in
    ''' the head box.
    ''' </summary>
    Private Sub Sec4End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4End.KeyDown

        If blnBinaryContex = True Then
            ' This is the same paste takeover as in the head box, using CZero slot 8.
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                ' 粘贴
                CZero(8) = 0
                'CUMode No.8 CTRL+V按下，转入按字符复制模式 CZero=0

                My.Computer.Clipboard.Clear()
            ElseIf e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
            Else
                ' Forwarded keys update the E-array slot that Sec4End_KeyUp later reads with row 2
                ' of the space flags.
                OneLineHexDataChar_KeyDown(TextNowPositionE(3), HexDataCharCountE(3), deleteCountE(3), blnInsertModeE(3), Sec4End, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    ' 粘贴
                    CZero(8) = 0
                    'CUMode No.8 CTRL+V按下，转入按字符复制模式 CZero=0

                    My.Computer.Clipboard.Clear()
                ElseIf e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionE_U(3), HexDataCharCountE_U(3), deleteCountE_U(3), blnInsertModeE_U(3), Sec4End, e.KeyCode, e.KeyValue)
                End If
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If


    End Sub

    ''' <summary>
    ''' In ASCII mode nothing happens here, so typed characters reach the end box without any byte
    ''' bookkeeping.
    ''' </summary>
    Private Sub Sec4End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec4End.KeyPress
        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec4End, e, TextNowPositionE(3), HexDataCharCountE(3), blnHasNeedAppendSpaceE(3))
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec4End, e, TextNowPositionE_U(3), HexDataCharCountE_U(3), blnHasNeedAppendSpaceE_U(3))
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub
    ''' <summary>
    ''' The space flags used are row 2 (end) at column 3, blnNeedInsertSpaceBehind(2, 3) in binary
    ''' mode.
    ''' </summary>
    Private Sub Sec4End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec4End.KeyUp

        If blnBinaryContex = True Then
            HexDataChar_KeyUp(Sec4End, e.KeyCode, e.KeyValue, TextNowPositionE(3), HexDataCharCountE(3), blnInsertModeE(3), blnNeedInsertSpaceBehind(2, 3), blnNeedInsertSpaceBefore(2, 3), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyUp(Sec4End, e.KeyCode, e.KeyValue, TextNowPositionE_U(3), HexDataCharCountE_U(3), blnInsertModeE_U(3), blnNeedInsertSpaceBehind_U(2, 3), blnNeedInsertSpaceBefore_U(2, 3), blnInsertNum)
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub

    ''' <summary>
    ''' Section 5's head box uses slot 4 of the H arrays and CZero slot 9, following the
    ''' three-per-section layout.
    ''' </summary>
    Private Sub Sec5Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5Head.KeyDown

        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                ' 粘贴
                CZero(9) = 0
                'CUMode No.10 CTRL+V按下，转入按字符复制模式CZero=0

                My.Computer.Clipboard.Clear()

            ElseIf e.KeyCode = Keys.Enter Then

                e.SuppressKeyPress = True
            Else
                ' Forwarded keys update H-array slot 4, read again by Sec5Head_KeyUp.
                OneLineHexDataChar_KeyDown(TextNowPositionH(4), HexDataCharCountH(4), deleteCountH(4), blnInsertModeH(4), Sec5Head, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    ' 粘贴
                    CZero(9) = 0
                    'CUMode No.10 CTRL+V按下，转入按字符复制模式CZero=0

                    My.Computer.Clipboard.Clear()

                ElseIf e.KeyCode = Keys.Enter Then

                    e.SuppressKeyPress = True
                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionH_U(4), HexDataCharCountH_U(4), deleteCountH_U(4), blnInsertModeH_U(4), Sec5Head, e.KeyCode, e.KeyValue)
                End If
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If



    End Sub

    ''' <summary>
    ''' The character is passed on through slot 4 of the H or H_U arrays, depending on mode.
    ''' </summary>
    Private Sub Sec5Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec5Head.KeyPress

        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec5Head, e, TextNowPositionH(4), HexDataCharCountH(4), blnHasNeedAppendSpaceH(4))
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec5Head, e, TextNowPositionH_U(4), HexDataCharCountH_U(4), blnHasNeedAppendSpaceH_U(4))
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If
    End Sub

    ''' <summary>
    ''' The space flags used are row 0 (head) at column 4.
    ''' </summary>
    Private Sub Sec5Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5Head.KeyUp

        If blnBinaryContex = True Then
            HexDataChar_KeyUp(Sec5Head, e.KeyCode, e.KeyValue, TextNowPositionH(4), HexDataCharCountH(4), blnInsertModeH(4), blnNeedInsertSpaceBehind(0, 4), blnNeedInsertSpaceBefore(0, 4), blnInsertNum)
        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyUp(Sec5Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(4), HexDataCharCountH_U(4), blnInsertModeH_U(4), blnNeedInsertSpaceBehind_U(0, 4), blnNeedInsertSpaceBefore_U(0, 4), blnInsertNum)
            Else
                '结尾不加数据，因此没有ASCII格式
            End If
        End If

    End Sub

    ''' <summary>
    ''' Section 5's body box uses slot 4 of the C arrays, CZero slot 10 and paste flag
    ''' blnCUBCtrlV(4); DataEnter receives the section number 5.
    ''' </summary>
    Private Sub Sec5Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5Context.KeyDown


        If e.KeyCode = Keys.Enter Then
            DataEnter(Sec5Context, 5)
        End If


        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                ' 粘贴
                CZero(10) = 0
                'CUMode No.11 CTRL+V按下，转入按字符复制模式CZero=0
                blnCUBCtrlV(4) = True

            ElseIf e.KeyCode = Keys.Enter Then

                e.SuppressKeyPress = True
            Else
                OneLineHexDataChar_KeyDown(TextNowPositionC(4), HexDataCharCountC(4), deleteCountC(4), blnInsertModeC(4), Sec5Context, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                ' In this _U branch Enter has no case of its own, so after DataEnter it is passed
                ' on to OneLineHexDataChar_KeyDown and is not suppressed.
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    ' 粘贴
                    CZero(10) = 0
                    'CUMode No.11 CTRL+V按下，转入按字符复制模式CZero=0
                    blnCUBCtrlV(4) = True

                Else
                    OneLineHexDataChar_KeyDown(TextNowPositionC_U(4), HexDataCharCountC_U(4), deleteCountC_U(4), blnInsertModeC_U(4), Sec5Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then
                ' As in section 4, any Ctrl press raises blnCACtrlV(4) for the next KeyUp of this
                ' box to consume.
                If e.KeyCode = Keys.ControlKey Then
                    'CUMode No.12 CTRL按下，转入按ASCII字符复制模式CZero=0
                    blnCACtrlV(4) = True

                ElseIf e.KeyCode = Keys.Insert Then
                    blnInsertModeC_A(4) = Not blnInsertModeC_A(4)
                End If
            End If
        End If


    End Sub

    Private Sub Sec5Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec5Context.KeyPress
        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec5Context, e, TextNowPositionC(4), HexDataCharCountC(4), blnHasNeedAppendSpaceC(4))

        Else
            If rbSend_U.Checked Then
                HexDataChar_KeyPress(Sec5Context, e, TextNowPositionC_U(4), HexDataCharCountC_U(4), blnHasNeedAppendSpaceC_U(4))
            ElseIf rbSend_A.Checked Then
                ' Typed characters are recorded into bData5 with the pre-insertion caret position,
                ' using slot 4 flags.
                MakeOneAMem(Sec5Context, e.KeyChar, Sec5Context.SelectionStart, blnInsertModeC(4), bData5, blnASCIIMemEstablish(4))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only this body box acts on Enter at KeyUp: after DataEnter(Sec5Context, 5) in KeyDown,
    ''' CheckCZeroFirst runs and then btnContextModeClick in binary mode or TextContextChange
    ''' otherwise.
    ''' </summary>
    Private Sub Sec5Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5Context.KeyUp

        If e.KeyCode = Keys.Enter Then
            CheckCZeroFirst()
            If blnBinaryContex = True Then
                btnContextModeClick()
            Else
                TextContextChange()
            End If
        End If

        ' Enter then also falls through to the mode branches below, so unless a paste is pending
        ' HexDataChar_KeyUp still receives Keys.Enter in binary and _U modes.
        If blnBinaryContex = True Then
            If blnCUBCtrlV(4) = True Then
                HexData_CharPasteUp(TextNowPositionC(4), HexDataCharCountC(4), blnInsertModeC(4), Sec5Context)
                blnCUBCtrlV(4) = False
            Else
                HexDataChar_KeyUp(Sec5Context, e.KeyCode, e.KeyValue, TextNowPositionC(4), HexDataCharCountC(4), blnInsertModeC(4), blnNeedInsertSpaceBehind(1, 4), blnNeedInsertSpaceBefore(1, 4), blnInsertNum)
                ' Same rule as section 4: the scan runs only for iKeyDown of 2 or more with
                ' bKeyInMiddle set.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then

                    HexData_CharScanToRight(Sec5Context)
                End If
            End If
        Else
            If rbSend_U.Checked Then
                If blnCUBCtrlV(4) = True Then ' 粘贴操作
                    HexData_CharPasteUp(TextNowPositionC_U(4), HexDataCharCountC_U(4), blnInsertModeC_U(4), Sec5Context)
                    blnCUBCtrlV(4) = False
                Else
                    HexDataChar_KeyUp(Sec5Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(4), HexDataCharCountC_U(4), blnInsertModeC_U(4), blnNeedInsertSpaceBehind_U(1, 4), blnNeedInsertSpaceBefore_U(1, 4), blnInsertNum)
                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then

                        HexData_CharScanToRight(Sec5Context)
                    End If
                End If
            ElseIf rbSend_A.Checked Then
                If blnCACtrlV(4) = True Then
                    blnCACtrlV(4) = False
                    ' The paste is recorded with the caret already past the pasted text, since the
                    ' box has applied it before KeyUp.
                    MakeACtrlVMem(Sec5Context, Sec5Context.SelectionStart, blnInsertModeC(4), bData5, blnASCIIMemEstablish(4))

                    ' Same detection order as section 4 (traditional, simplified, ASCII, then
                    ' Unicode), storing the chosen bytes in bData5 and switching the send radio
                    ' for every result but ASCII.
                    Dim bA() As Byte = CStr2TBinA(Sec5Context.Text) : If isTraditional(bA) Then : bData5 = CStr2TBinA(Sec5Context.Text) : rbSend_T.Checked = True : Else _
                        : bA = CStr2SBinA(Sec5Context.Text) : If isSimplified(bA) Then : bData5 = CStr2SBinA(Sec5Context.Text) : rbSend_S.Checked = True : Else : bA = CStr2ABinA(Sec5Context.Text) : If isASCII(bA) Then : bData5 = CStr2ABinA(Sec5Context.Text) : Else : bData5 = CStr2UBinA(Sec5Context.Text) : rbSend_U.Checked = True : End If : End If : End If

                End If

            End If
        End If

    End Sub


End Class
