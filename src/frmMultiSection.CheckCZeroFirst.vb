' Sets one flag per section text box, Sec1Context through Sec23Context, and stores the result for
' SecN in the shared array blnBinaryCZeroFirst at index N-1. The test used depends on
' blnBinaryContex and the rbSend_U radio button. When either is set, the box text goes straight to
' CBinShowStr2BinA; otherwise it first passes through CStr2BinShowStr. In both cases a box is
' flagged when its text starts with "00" or when isASCII rejects the converted value. Empty boxes
' leave their slot as it was, as does text shorter than two characters in the first case, so the
' array also carries results from earlier calls.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only effect is writing entries 0 through 22 of
    ''' blnBinaryCZeroFirst. That array must already exist with an upper bound of at least 22, or
    ''' the first non-empty box that reaches a missing slot raises IndexOutOfRangeException. Every
    ''' read is of live control text, so the flags reflect the boxes at the moment of the call and
    ''' must be recomputed after a section is edited.
    ''' </summary>
    Private Sub CheckCZeroFirst()
        ' Not binds tighter than And, and And tighter than Or, so this reads as blnBinaryContex Or
        ' (Not blnBinaryContex And rbSend_U.Checked), which has the same truth table as
        ' blnBinaryContex Or rbSend_U.Checked. Trace: False with the button checked gives False Or
        ' (True And True) = True, the first branch; False with it unchecked gives False Or False,
        ' the Else branch. VB Or does not short-circuit, so rbSend_U.Checked is read even when
        ' blnBinaryContex is True.
        If blnBinaryContex Or Not blnBinaryContex And rbSend_U.Checked Then
            ' VB string comparison with = treats Nothing and "" as equal, so a box with no text
            ' skips its block entirely and slot 0 keeps its prior value instead of being set to
            ' False.
            If Not Sec1Context.Text = vbNullString Then
                ' Text shorter than two characters, such as "7", also leaves slot 0 unchanged in
                ' this branch; the Else branch has no such guard and still tests one-character
                ' text.
                If Not Sec1Context.Text.Length < 2 Then
                    ' Mid(text, 1, 2) returns the first two characters, so "00A1" yields "00" and
                    ' is flagged whatever isASCII says; for any other text the outcome rests
                    ' entirely on isASCII applied to what CBinShowStr2BinA returns. Or does not
                    ' short-circuit, so CBinShowStr2BinA runs even after the prefix matches, and
                    ' any exception it raises leaves this method unhandled with the later slots
                    ' unwritten.
                    If Mid(Sec1Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec1Context.Text)) Then
                        blnBinaryCZeroFirst(0) = True
                    Else
                        ' The explicit False matters: without it a slot set True by an earlier
                        ' call would stay True after its box stops matching.
                        blnBinaryCZeroFirst(0) = False
                    End If
                End If
            End If
            ' Section 2 repeats the section 1 test against slot 1; throughout this branch SecN
            ' maps to index N-1, ending with Sec23Context at 22, and slots are written strictly in
            ' order.
            If Not Sec2Context.Text = vbNullString Then
                If Not Sec2Context.Text.Length < 2 Then
                    If Mid(Sec2Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec2Context.Text)) Then
                        blnBinaryCZeroFirst(1) = True
                    Else
                        blnBinaryCZeroFirst(1) = False
                    End If
                End If
            End If
            ' A three-character text such as "00F" passes the length guard and is flagged by its
            ' prefix alone; characters after the second never affect the prefix test.
            If Not Sec3Context.Text = vbNullString Then
                If Not Sec3Context.Text.Length < 2 Then
                    If Mid(Sec3Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec3Context.Text)) Then
                        blnBinaryCZeroFirst(2) = True
                    Else
                        blnBinaryCZeroFirst(2) = False
                    End If
                End If
            End If
            If Not Sec4Context.Text = vbNullString Then
                If Not Sec4Context.Text.Length < 2 Then
                    If Mid(Sec4Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec4Context.Text)) Then
                        blnBinaryCZeroFirst(3) = True
                    Else
                        blnBinaryCZeroFirst(3) = False
                    End If
                End If
            End If
            ' Two characters is the shortest text that reaches the test, and then the prefix is
            ' the whole string: "00" is flagged, while "01" depends only on isASCII.
            If Not Sec5Context.Text = vbNullString Then
                If Not Sec5Context.Text.Length < 2 Then
                    If Mid(Sec5Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec5Context.Text)) Then
                        blnBinaryCZeroFirst(4) = True
                    Else
                        blnBinaryCZeroFirst(4) = False
                    End If
                End If
            End If
            If Not Sec6Context.Text = vbNullString Then
                If Not Sec6Context.Text.Length < 2 Then
                    If Mid(Sec6Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec6Context.Text)) Then
                        blnBinaryCZeroFirst(5) = True
                    Else
                        blnBinaryCZeroFirst(5) = False
                    End If
                End If
            End If
            ' The emptiness test runs before .Length is read, so a Nothing value, which = counts
            ' as equal to vbNullString, never reaches the Length call that would otherwise raise
            ' NullReferenceException.
            If Not Sec7Context.Text = vbNullString Then
                If Not Sec7Context.Text.Length < 2 Then
                    If Mid(Sec7Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec7Context.Text)) Then
                        blnBinaryCZeroFirst(6) = True
                    Else
                        blnBinaryCZeroFirst(6) = False
                    End If
                End If
            End If
            If Not Sec8Context.Text = vbNullString Then
                If Not Sec8Context.Text.Length < 2 Then
                    If Mid(Sec8Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec8Context.Text)) Then
                        blnBinaryCZeroFirst(7) = True
                    Else
                        blnBinaryCZeroFirst(7) = False
                    End If
                End If
            End If
            If Not Sec9Context.Text = vbNullString Then
                If Not Sec9Context.Text.Length < 2 Then
                    If Mid(Sec9Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec9Context.Text)) Then
                        blnBinaryCZeroFirst(8) = True
                    Else
                        blnBinaryCZeroFirst(8) = False
                    End If
                End If
            End If
            ' Each box is judged on its own text only; after a call the slots can hold any mix of
            ' fresh True, fresh False and values left over for boxes skipped as empty or too
            ' short.
            If Not Sec10Context.Text = vbNullString Then
                If Not Sec10Context.Text.Length < 2 Then
                    If Mid(Sec10Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec10Context.Text)) Then
                        blnBinaryCZeroFirst(9) = True
                    Else
                        blnBinaryCZeroFirst(9) = False
                    End If
                End If
            End If
            If Not Sec11Context.Text = vbNullString Then
                If Not Sec11Context.Text.Length < 2 Then
                    If Mid(Sec11Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec11Context.Text)) Then
                        blnBinaryCZeroFirst(10) = True
                    Else
                        blnBinaryCZeroFirst(10) = False
                    End If
                End If
            End If
            If Not Sec12Context.Text = vbNullString Then
                If Not Sec12Context.Text.Length < 2 Then
                    If Mid(Sec12Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec12Context.Text)) Then
                        blnBinaryCZeroFirst(11) = True
                    Else
                        blnBinaryCZeroFirst(11) = False
                    End If
                End If
            End If
            If Not Sec13Context.Text = vbNullString Then
                If Not Sec13Context.Text.Length < 2 Then
                    If Mid(Sec13Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec13Context.Text)) Then
                        blnBinaryCZeroFirst(12) = True
                    Else
                        blnBinaryCZeroFirst(12) = False
                    End If
                End If
            End If
            If Not Sec14Context.Text = vbNullString Then
                If Not Sec14Context.Text.Length < 2 Then
                    If Mid(Sec14Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec14Context.Text)) Then
                        blnBinaryCZeroFirst(13) = True
                    Else
                        blnBinaryCZeroFirst(13) = False
                    End If
                End If
            End If
            If Not Sec15Context.Text = vbNullString Then
                If Not Sec15Context.Text.Length < 2 Then
                    If Mid(Sec15Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec15Context.Text)) Then
                        blnBinaryCZeroFirst(14) = True
                    Else
                        blnBinaryCZeroFirst(14) = False
                    End If
                End If
            End If
            If Not Sec16Context.Text = vbNullString Then
                If Not Sec16Context.Text.Length < 2 Then
                    If Mid(Sec16Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec16Context.Text)) Then
                        blnBinaryCZeroFirst(15) = True
                    Else
                        blnBinaryCZeroFirst(15) = False
                    End If
                End If
            End If
            If Not Sec17Context.Text = vbNullString Then
                If Not Sec17Context.Text.Length < 2 Then
                    If Mid(Sec17Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec17Context.Text)) Then
                        blnBinaryCZeroFirst(16) = True
                    Else
                        blnBinaryCZeroFirst(16) = False
                    End If
                End If
            End If
            If Not Sec18Context.Text = vbNullString Then
                If Not Sec18Context.Text.Length < 2 Then
                    If Mid(Sec18Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec18Context.Text)) Then
                        blnBinaryCZeroFirst(17) = True
                    Else
                        blnBinaryCZeroFirst(17) = False
                    End If
                End If
            End If
            If Not Sec19Context.Text = vbNullString Then
                If Not Sec19Context.Text.Length < 2 Then
                    If Mid(Sec19Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec19Context.Text)) Then
                        blnBinaryCZeroFirst(18) = True
                    Else
                        blnBinaryCZeroFirst(18) = False
                    End If
                End If
            End If
            ' All 23 boxes are examined on every call, whether or not they are visible or in use;
            ' nothing here limits the loop to a section count.
            If Not Sec20Context.Text = vbNullString Then
                If Not Sec20Context.Text.Length < 2 Then
                    If Mid(Sec20Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec20Context.Text)) Then
                        blnBinaryCZeroFirst(19) = True
                    Else
                        blnBinaryCZeroFirst(19) = False
                    End If
                End If
            End If
            If Not Sec21Context.Text = vbNullString Then
                If Not Sec21Context.Text.Length < 2 Then
                    If Mid(Sec21Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec21Context.Text)) Then
                        blnBinaryCZeroFirst(20) = True
                    Else
                        blnBinaryCZeroFirst(20) = False
                    End If
                End If
            End If
            If Not Sec22Context.Text = vbNullString Then
                If Not Sec22Context.Text.Length < 2 Then
                    If Mid(Sec22Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec22Context.Text)) Then
                        blnBinaryCZeroFirst(21) = True
                    Else
                        blnBinaryCZeroFirst(21) = False
                    End If
                End If
            End If
            ' Sec23Context is the last box in this branch, and slot 22 is the highest index
            ' written, so array elements above 22 are never touched here.
            If Not Sec23Context.Text = vbNullString Then
                If Not Sec23Context.Text.Length < 2 Then
                    If Mid(Sec23Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(Sec23Context.Text)) Then
                        blnBinaryCZeroFirst(22) = True
                    Else
                        blnBinaryCZeroFirst(22) = False
                    End If
                End If
            End If
        Else
            ' Reached when blnBinaryContex is False and rbSend_U is unchecked. The text first goes
            ' through CStr2BinShowStr, and that result, not the raw text, is passed to
            ' CBinShowStr2BinA before isASCII, so two conversions run back to back where the first
            ' branch calls only the second.
            If Not Sec1Context.Text = vbNullString Then
                ' This branch has no length guard, so single-character text is tested: Mid("0", 1,
                ' 2) returns just "0", which never equals "00", leaving isASCII as the only way to
                ' flag it. The prefix test still reads the raw box text, not the CStr2BinShowStr
                ' output, so text typed as "00..." is flagged directly.
                If Mid(Sec1Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec1Context.Text))) Then
                    blnBinaryCZeroFirst(0) = True
                Else
                    ' As in the first branch, the explicit False clears a flag left from an
                    ' earlier call; here only an empty box keeps its old slot value.
                    blnBinaryCZeroFirst(0) = False
                End If
            End If
            ' Same mapping as the first branch: Sec2Context writes slot 1, and so on up to
            ' Sec23Context at slot 22, so both branches fill the same slot for the same box.
            If Not Sec2Context.Text = vbNullString Then
                If Mid(Sec2Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec2Context.Text))) Then
                    blnBinaryCZeroFirst(1) = True
                Else
                    blnBinaryCZeroFirst(1) = False
                End If
            End If
            If Not Sec3Context.Text = vbNullString Then
                If Mid(Sec3Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec3Context.Text))) Then
                    blnBinaryCZeroFirst(2) = True
                Else
                    blnBinaryCZeroFirst(2) = False
                End If
            End If
            If Not Sec4Context.Text = vbNullString Then
                If Mid(Sec4Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec4Context.Text))) Then
                    blnBinaryCZeroFirst(3) = True
                Else
                    blnBinaryCZeroFirst(3) = False
                End If
            End If
            If Not Sec5Context.Text = vbNullString Then
                If Mid(Sec5Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec5Context.Text))) Then
                    blnBinaryCZeroFirst(4) = True
                Else
                    blnBinaryCZeroFirst(4) = False
                End If
            End If
            ' Because Or evaluates both operands, both conversions run for every non-empty box
            ' even when the raw text already starts with "00"; a failure in either propagates out
            ' and stops the remaining sections.
            If Not Sec6Context.Text = vbNullString Then
                If Mid(Sec6Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec6Context.Text))) Then
                    blnBinaryCZeroFirst(5) = True
                Else
                    blnBinaryCZeroFirst(5) = False
                End If
            End If
            If Not Sec7Context.Text = vbNullString Then
                If Mid(Sec7Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec7Context.Text))) Then
                    blnBinaryCZeroFirst(6) = True
                Else
                    blnBinaryCZeroFirst(6) = False
                End If
            End If
            If Not Sec8Context.Text = vbNullString Then
                If Mid(Sec8Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec8Context.Text))) Then
                    blnBinaryCZeroFirst(7) = True
                Else
                    blnBinaryCZeroFirst(7) = False
                End If
            End If
            If Not Sec9Context.Text = vbNullString Then
                If Mid(Sec9Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec9Context.Text))) Then
                    blnBinaryCZeroFirst(8) = True
                Else
                    blnBinaryCZeroFirst(8) = False
                End If
            End If
            If Not Sec10Context.Text = vbNullString Then
                If Mid(Sec10Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec10Context.Text))) Then
                    blnBinaryCZeroFirst(9) = True
                Else
                    blnBinaryCZeroFirst(9) = False
                End If
            End If
            If Not Sec11Context.Text = vbNullString Then
                If Mid(Sec11Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec11Context.Text))) Then
                    blnBinaryCZeroFirst(10) = True
                Else
                    blnBinaryCZeroFirst(10) = False
                End If
            End If
            If Not Sec12Context.Text = vbNullString Then
                If Mid(Sec12Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec12Context.Text))) Then
                    blnBinaryCZeroFirst(11) = True
                Else
                    blnBinaryCZeroFirst(11) = False
                End If
            End If
            ' Changing blnBinaryContex or rbSend_U between calls changes how the same text is
            ' judged: "7" is skipped in the first branch but tested in this one, so a slot can
            ' change without its box being edited.
            If Not Sec13Context.Text = vbNullString Then
                If Mid(Sec13Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec13Context.Text))) Then
                    blnBinaryCZeroFirst(12) = True
                Else
                    blnBinaryCZeroFirst(12) = False
                End If
            End If
            If Not Sec14Context.Text = vbNullString Then
                If Mid(Sec14Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec14Context.Text))) Then
                    blnBinaryCZeroFirst(13) = True
                Else
                    blnBinaryCZeroFirst(13) = False
                End If
            End If
            If Not Sec15Context.Text = vbNullString Then
                If Mid(Sec15Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec15Context.Text))) Then
                    blnBinaryCZeroFirst(14) = True
                Else
                    blnBinaryCZeroFirst(14) = False
                End If
            End If
            If Not Sec16Context.Text = vbNullString Then
                If Mid(Sec16Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec16Context.Text))) Then
                    blnBinaryCZeroFirst(15) = True
                Else
                    blnBinaryCZeroFirst(15) = False
                End If
            End If
            If Not Sec17Context.Text = vbNullString Then
                If Mid(Sec17Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec17Context.Text))) Then
                    blnBinaryCZeroFirst(16) = True
                Else
                    blnBinaryCZeroFirst(16) = False
                End If
            End If
            If Not Sec18Context.Text = vbNullString Then
                If Mid(Sec18Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec18Context.Text))) Then
                    blnBinaryCZeroFirst(17) = True
                Else
                    blnBinaryCZeroFirst(17) = False
                End If
            End If
            ' Only emptiness makes this branch skip a box, so unless an earlier block throws,
            ' every non-empty section ends the call with a freshly written slot.
            If Not Sec19Context.Text = vbNullString Then
                If Mid(Sec19Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec19Context.Text))) Then
                    blnBinaryCZeroFirst(18) = True
                Else
                    blnBinaryCZeroFirst(18) = False
                End If
            End If
            If Not Sec20Context.Text = vbNullString Then
                If Mid(Sec20Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec20Context.Text))) Then
                    blnBinaryCZeroFirst(19) = True
                Else
                    blnBinaryCZeroFirst(19) = False
                End If
            End If
            If Not Sec21Context.Text = vbNullString Then
                If Mid(Sec21Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec21Context.Text))) Then
                    blnBinaryCZeroFirst(20) = True
                Else
                    blnBinaryCZeroFirst(20) = False
                End If
            End If
            If Not Sec22Context.Text = vbNullString Then
                If Mid(Sec22Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec22Context.Text))) Then
                    blnBinaryCZeroFirst(21) = True
                Else
                    blnBinaryCZeroFirst(21) = False
                End If
            End If
            ' Last section; after this block the method ends, and its results are available only
            ' through blnBinaryCZeroFirst.
            If Not Sec23Context.Text = vbNullString Then
                If Mid(Sec23Context.Text, 1, 2) = "00" Or Not isASCII(CBinShowStr2BinA(CStr2BinShowStr(Sec23Context.Text))) Then
                    blnBinaryCZeroFirst(22) = True
                Else
                    blnBinaryCZeroFirst(22) = False
                End If
            End If
        End If
    End Sub
End Class
