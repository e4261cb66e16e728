Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmMultiSection
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every Leave handler in this form does only this: zeroing blnInsertNum ends insert mode when
    ''' focus leaves any header, body or trailer field, so insert state does not carry over from the
    ''' field just left. One flag is shared by all fields in all sections, not kept per field.
    ''' </summary>
    Private Sub Sec1Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec1Head.Leave
        ' With Option Strict Off, the literal 0 is converted implicitly to whatever type
        ' blnInsertNum is declared as; if that type is Boolean, this stores False. Because the
        ' reset sits in Leave, it happens however focus goes away, including by Tab or by focus
        ' set in code, not only when the mouse is pressed elsewhere.
        blnInsertNum = 0
    End Sub

    Private Sub Sec1Head_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec1Head.MouseClick

    End Sub

    ''' <summary>
    ''' Section handlers map section N to array index N - 1, so Sec1 uses slot 0 and Sec21 uses slot
    ''' 20. The H, C and E arrays therefore need at least 21 elements each.
    ''' </summary>
    Private Sub Sec1Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec1Head.MouseDown
        ' The H arrays pair with header fields, C with body fields and E with trailer fields.
        ' Passing a slot from the wrong array, or the wrong index, would pair this field with
        ' another part's position and count. The button in eventArgs is not checked, so a right or
        ' middle press records position just as a left press does.
        Call MousePositioned(TextNowPositionH(0), HexDataCharCountH(0), Sec1Head)
    End Sub

    ''' <summary>
    ''' This reset has no condition, unlike the body's MouseDown below. Insert mode ends on leaving
    ''' the body even when blnBinaryContex is False and rbSend_U is unchecked, so a body that never
    ''' recorded a position still clears the flag.
    ''' </summary>
    Private Sub Sec1Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec1Context.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Handles binds this method to Sec1Context's MouseDown event, which VB allows only when
    ''' Sec1Context is declared WithEvents. Renaming the control means editing this Handles clause
    ''' as well.
    ''' </summary>
    Private Sub Sec1Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec1Context.MouseDown
        ' This test reduces to blnBinaryContex Or rbSend_U.Checked, because rbSend_U only matters
        ' when binary mode is off. VB's Or does not short-circuit, so both sides are read on every
        ' press.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' When the test fails, MousePositioned is not called. This body's slots in
            ' TextNowPositionC and HexDataCharCountC then keep whatever they held before the
            ' click.
            Call MousePositioned(TextNowPositionC(0), HexDataCharCountC(0), Sec1Context)
        End If
    End Sub

    ''' <summary>
    ''' This handler resets only the shared flag and does not touch TextNowPositionE(0) or
    ''' HexDataCharCountE(0). The pair recorded at the last press in this trailer is therefore still
    ''' in place when focus comes back to it.
    ''' </summary>
    Private Sub Sec1End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec1End.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Trailer fields, like header fields, call MousePositioned with no condition, whatever the
    ''' binary mode or the state of rbSend_U.
    ''' </summary>
    Private Sub Sec1End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec1End.MouseDown
        ' Only a mouse press reaches this call. Entering the trailer with Tab raises Leave on the
        ' old field but no MouseDown here, so nothing in this file refreshes slot 0 of the E
        ' arrays on keyboard entry.
        Call MousePositioned(TextNowPositionE(0), HexDataCharCountE(0), Sec1End)
    End Sub

    ''' <summary>
    ''' Every Leave handler sets the same flag to the same value, so the order in which fields lose
    ''' focus has no effect: after any Leave the flag is 0.
    ''' </summary>
    Private Sub Sec2Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec2Head.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Sec2 through Sec21 repeat the Sec1 pattern with the index raised by one per section. The
    ''' body condition is copied into every Context handler, so changing when bodies respond means
    ''' editing all 21 copies alike.
    ''' </summary>
    Private Sub Sec2Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec2Head.MouseDown
        ' Worked index: section 2 gives 2 - 1 = 1, so this header passes slot 1 of the H arrays.
        ' Sec2Context and Sec2End pass slot 1 of the C and E arrays, which makes three independent
        ' pairs sharing one index.
        Call MousePositioned(TextNowPositionH(1), HexDataCharCountH(1), Sec2Head)
    End Sub

    Private Sub Sec2Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec2Context.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Trace with blnBinaryContex False and rbSend_U unchecked: the left side is False and the
    ''' right side is True And False, so False Or False skips the call and slot 1 of the C arrays
    ''' keeps its earlier value. Checking rbSend_U makes the right side True, and the call runs.
    ''' </summary>
    Private Sub Sec2Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec2Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' The body field itself goes in as the third argument, so one routine takes header,
            ' body and trailer presses through the same three-argument call.
            Call MousePositioned(TextNowPositionC(1), HexDataCharCountC(1), Sec2Context)
        End If
    End Sub

    Private Sub Sec2End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec2End.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Windows Forms raises MouseDown once per press, so the two presses of a double-click each run
    ''' this call, and the second press is the one whose values remain.
    ''' </summary>
    Private Sub Sec2End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec2End.MouseDown
        ' VB passes an array element by reference when the matching parameter is ByRef. If
        ' MousePositioned declares its first two parameters ByRef, whatever it assigns lands
        ' directly in TextNowPositionE(1) and HexDataCharCountE(1).
        Call MousePositioned(TextNowPositionE(1), HexDataCharCountE(1), Sec2End)
    End Sub

    Private Sub Sec3Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec3Head.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' If the H arrays held fewer than three elements, this would be the first header press to
    ''' fail. Index 2 would be out of range, and VB raises IndexOutOfRangeException when the handler
    ''' runs, not when the form loads.
    ''' </summary>
    Private Sub Sec3Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec3Head.MouseDown
        Call MousePositioned(TextNowPositionH(2), HexDataCharCountH(2), Sec3Head)
    End Sub

    Private Sub Sec3Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec3Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec3Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec3Context.MouseDown
        ' In binary mode the left side alone makes the test True, so rbSend_U has no effect there.
        ' The comparison rbSend_U.Checked = True yields the same Boolean as Checked itself.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' Worked index: section 3 maps to slot 2 of TextNowPositionC and HexDataCharCountC.
            Call MousePositioned(TextNowPositionC(2), HexDataCharCountC(2), Sec3Context)
        End If
    End Sub

    ''' <summary>
    ''' Leave fires when the field loses focus even if it was never pressed with the mouse, so a
    ''' field entered and left only by Tab still clears the flag.
    ''' </summary>
    Private Sub Sec3End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec3End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec3End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec3End.MouseDown
        Call MousePositioned(TextNowPositionE(2), HexDataCharCountE(2), Sec3End)
    End Sub

    Private Sub Sec4Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec4Head.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' The button and the coordinates in eventArgs are not forwarded. MousePositioned receives only
    ''' the two slots and the field, so anything it needs about the press must come from the field
    ''' itself.
    ''' </summary>
    Private Sub Sec4Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec4Head.MouseDown
        Call MousePositioned(TextNowPositionH(3), HexDataCharCountH(3), Sec4Head)
    End Sub

    Private Sub Sec4Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec4Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec4Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec4Context.MouseDown
        ' rbSend_U.Checked and blnBinaryContex are read at the moment of each press, so switching
        ' either one changes only later presses. This handler does not revisit slots recorded
        ' before the switch.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(3), HexDataCharCountC(3), Sec4Context)
        End If
    End Sub

    Private Sub Sec4End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec4End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec4End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec4End.MouseDown
        Call MousePositioned(TextNowPositionE(3), HexDataCharCountE(3), Sec4End)
    End Sub

    Private Sub Sec5Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec5Head.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' eventSender is ignored and the field is named directly in the call. Copying a handler to
    ''' another section therefore means changing the control name, the Handles clause and both
    ''' indices together; otherwise the press records into another section's slots.
    ''' </summary>
    Private Sub Sec5Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec5Head.MouseDown
        Call MousePositioned(TextNowPositionH(4), HexDataCharCountH(4), Sec5Head)
    End Sub

    Private Sub Sec5Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec5Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec5Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec5Context.MouseDown
        ' Comparison binds tighter than Not, Not tighter than And, and And tighter than Or. The
        ' right side therefore evaluates as (Not blnBinaryContex) And (rbSend_U.Checked = True).
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(4), HexDataCharCountC(4), Sec5Context)
        End If
    End Sub

    Private Sub Sec5End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec5End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec5End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec5End.MouseDown
        ' Section 5 maps to slot 4. A press here passes only index 4 of the E arrays, and index 4
        ' of the H and C arrays stays with Sec5Head and Sec5Context.
        Call MousePositioned(TextNowPositionE(4), HexDataCharCountE(4), Sec5End)
    End Sub

    Private Sub Sec6Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec6Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec6Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec6Head.MouseDown
        ' Call is optional before a procedure call in VB.NET; dropping it would not change what
        ' runs.
        Call MousePositioned(TextNowPositionH(5), HexDataCharCountH(5), Sec6Head)
    End Sub

    Private Sub Sec6Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec6Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec6Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec6Context.MouseDown
        ' Trace in binary mode: blnBinaryContex True gives True Or (False And x), which is True
        ' whatever rbSend_U shows, so every press on this body in binary mode passes slot 5 on.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(5), HexDataCharCountC(5), Sec6Context)
        End If
    End Sub

    Private Sub Sec6End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec6End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec6End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec6End.MouseDown
        Call MousePositioned(TextNowPositionE(5), HexDataCharCountE(5), Sec6End)
    End Sub

    Private Sub Sec7Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec7Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec7Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec7Head.MouseDown
        Call MousePositioned(TextNowPositionH(6), HexDataCharCountH(6), Sec7Head)
    End Sub

    Private Sub Sec7Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec7Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec7Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec7Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' When the test is False the handler returns with no effect of its own. Any focus the
            ' field takes from the press still leads to its Leave handler clearing the flag later.
            Call MousePositioned(TextNowPositionC(6), HexDataCharCountC(6), Sec7Context)
        End If
    End Sub

    Private Sub Sec7End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec7End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec7End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec7End.MouseDown
        Call MousePositioned(TextNowPositionE(6), HexDataCharCountE(6), Sec7End)
    End Sub

    Private Sub Sec8Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec8Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec8Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec8Head.MouseDown
        ' Worked index: section 8 gives 8 - 1 = 7 in both the H arrays and the field passed with
        ' them.
        Call MousePositioned(TextNowPositionH(7), HexDataCharCountH(7), Sec8Head)
    End Sub

    Private Sub Sec8Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec8Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec8Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec8Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(7), HexDataCharCountC(7), Sec8Context)
        End If
    End Sub

    Private Sub Sec8End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec8End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec8End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec8End.MouseDown
        Call MousePositioned(TextNowPositionE(7), HexDataCharCountE(7), Sec8End)
    End Sub

    Private Sub Sec9Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec9Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec9Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec9Head.MouseDown
        ' Sec9 is the last single-digit section. Sec10 below passes index 9, so the number in each
        ' field name and its index always differ by one.
        Call MousePositioned(TextNowPositionH(8), HexDataCharCountH(8), Sec9Head)
    End Sub

    Private Sub Sec9Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec9Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec9Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec9Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(8), HexDataCharCountC(8), Sec9Context)
        End If
    End Sub

    Private Sub Sec9End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec9End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec9End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec9End.MouseDown
        Call MousePositioned(TextNowPositionE(8), HexDataCharCountE(8), Sec9End)
    End Sub

    Private Sub Sec10Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec10Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec10Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec10Head.MouseDown
        ' The rule is unchanged for two-digit sections: Sec10 passes 9, Sec15 passes 14 and Sec20
        ' passes 19.
        Call MousePositioned(TextNowPositionH(9), HexDataCharCountH(9), Sec10Head)
    End Sub

    Private Sub Sec10Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec10Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec10Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec10Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(9), HexDataCharCountC(9), Sec10Context)
        End If
    End Sub

    Private Sub Sec10End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec10End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec10End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec10End.MouseDown
        Call MousePositioned(TextNowPositionE(9), HexDataCharCountE(9), Sec10End)
    End Sub

    Private Sub Sec11Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec11Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec11Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec11Head.MouseDown
        ' An array of ten elements (indexes 0 to 9) would first fail at this header, because index
        ' 10 is past its end. Every handler from Sec11 on depends on the larger size.
        Call MousePositioned(TextNowPositionH(10), HexDataCharCountH(10), Sec11Head)
    End Sub

    Private Sub Sec11Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec11Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec11Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec11Context.MouseDown
        ' With blnBinaryContex False, rbSend_U alone decides: checked passes slot 10 on, and
        ' unchecked leaves it as it was.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(10), HexDataCharCountC(10), Sec11Context)
        End If
    End Sub

    Private Sub Sec11End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec11End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec11End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec11End.MouseDown
        Call MousePositioned(TextNowPositionE(10), HexDataCharCountE(10), Sec11End)
    End Sub

    Private Sub Sec12Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec12Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec12Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec12Head.MouseDown
        Call MousePositioned(TextNowPositionH(11), HexDataCharCountH(11), Sec12Head)
    End Sub

    Private Sub Sec12Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec12Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec12Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec12Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(11), HexDataCharCountC(11), Sec12Context)
        End If
    End Sub

    Private Sub Sec12End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec12End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec12End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec12End.MouseDown
        ' Trailer slot 11 is written only through this press; the Leave handler above for Sec12End
        ' leaves it alone.
        Call MousePositioned(TextNowPositionE(11), HexDataCharCountE(11), Sec12End)
    End Sub

    Private Sub Sec13Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec13Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec13Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec13Head.MouseDown
        Call MousePositioned(TextNowPositionH(12), HexDataCharCountH(12), Sec13Head)
    End Sub

    Private Sub Sec13Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec13Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec13Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec13Context.MouseDown
        ' The body test is evaluated fresh here rather than shared with other sections, so all 21
        ' body handlers agree only because their copies of the condition match.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(12), HexDataCharCountC(12), Sec13Context)
        End If
    End Sub

    Private Sub Sec13End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec13End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec13End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec13End.MouseDown
        Call MousePositioned(TextNowPositionE(12), HexDataCharCountE(12), Sec13End)
    End Sub

    Private Sub Sec14Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec14Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec14Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec14Head.MouseDown
        Call MousePositioned(TextNowPositionH(13), HexDataCharCountH(13), Sec14Head)
    End Sub

    Private Sub Sec14Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec14Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec14Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec14Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' Worked index: section 14 gives 14 - 1 = 13 for TextNowPositionC and
            ' HexDataCharCountC.
            Call MousePositioned(TextNowPositionC(13), HexDataCharCountC(13), Sec14Context)
        End If
    End Sub

    Private Sub Sec14End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec14End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec14End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec14End.MouseDown
        Call MousePositioned(TextNowPositionE(13), HexDataCharCountE(13), Sec14End)
    End Sub

    Private Sub Sec15Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec15Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec15Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec15Head.MouseDown
        Call MousePositioned(TextNowPositionH(14), HexDataCharCountH(14), Sec15Head)
    End Sub

    Private Sub Sec15Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec15Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec15Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec15Context.MouseDown
        ' blnBinaryContex is read on each press rather than cached in this handler, so a mode
        ' change takes effect at the next press on any body.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(14), HexDataCharCountC(14), Sec15Context)
        End If
    End Sub

    Private Sub Sec15End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec15End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec15End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec15End.MouseDown
        Call MousePositioned(TextNowPositionE(14), HexDataCharCountE(14), Sec15End)
    End Sub

    Private Sub Sec16Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec16Head.Leave
        ' After this reset, entering another field does not restore insert mode: nothing in this
        ' file sets blnInsertNum to any value other than 0.
        blnInsertNum = 0
    End Sub

    Private Sub Sec16Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec16Head.MouseDown
        Call MousePositioned(TextNowPositionH(15), HexDataCharCountH(15), Sec16Head)
    End Sub

    Private Sub Sec16Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec16Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec16Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec16Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(15), HexDataCharCountC(15), Sec16Context)
        End If
    End Sub

    Private Sub Sec16End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec16End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec16End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec16End.MouseDown
        Call MousePositioned(TextNowPositionE(15), HexDataCharCountE(15), Sec16End)
    End Sub

    Private Sub Sec17Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec17Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec17Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec17Head.MouseDown
        ' Worked index: section 17 gives slot 16; Sec17Context and Sec17End use 16 too, each in
        ' its own pair of arrays.
        Call MousePositioned(TextNowPositionH(16), HexDataCharCountH(16), Sec17Head)
    End Sub

    Private Sub Sec17Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec17Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec17Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec17Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(16), HexDataCharCountC(16), Sec17Context)
        End If
    End Sub

    Private Sub Sec17End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec17End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec17End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec17End.MouseDown
        Call MousePositioned(TextNowPositionE(16), HexDataCharCountE(16), Sec17End)
    End Sub

    Private Sub Sec18Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec18Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec18Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec18Head.MouseDown
        Call MousePositioned(TextNowPositionH(17), HexDataCharCountH(17), Sec18Head)
    End Sub

    Private Sub Sec18Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec18Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec18Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec18Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            ' Both slots passed here are elements of the same index, 17. Mixing indices between
            ' the position and the count would pair one section's position with another section's
            ' count.
            Call MousePositioned(TextNowPositionC(17), HexDataCharCountC(17), Sec18Context)
        End If
    End Sub

    Private Sub Sec18End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec18End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec18End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec18End.MouseDown
        Call MousePositioned(TextNowPositionE(17), HexDataCharCountE(17), Sec18End)
    End Sub

    Private Sub Sec19Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec19Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec19Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec19Head.MouseDown
        ' Worked index: section 19 gives slot 18 in the H arrays.
        Call MousePositioned(TextNowPositionH(18), HexDataCharCountH(18), Sec19Head)
    End Sub

    Private Sub Sec19Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec19Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec19Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec19Context.MouseDown
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(18), HexDataCharCountC(18), Sec19Context)
        End If
    End Sub

    Private Sub Sec19End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec19End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec19End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec19End.MouseDown
        Call MousePositioned(TextNowPositionE(18), HexDataCharCountE(18), Sec19End)
    End Sub

    Private Sub Sec20Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec20Head.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec20Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec20Head.MouseDown
        ' Sec20 passes slot 19, one below the top slot 20 used by Sec21.
        Call MousePositioned(TextNowPositionH(19), HexDataCharCountH(19), Sec20Head)
    End Sub

    Private Sub Sec20Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec20Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec20Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec20Context.MouseDown
        ' As in the other body handlers, a False result leaves slot 19 of the C arrays unchanged
        ' rather than clearing it.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(19), HexDataCharCountC(19), Sec20Context)
        End If
    End Sub

    Private Sub Sec20End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec20End.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec20End_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec20End.MouseDown
        Call MousePositioned(TextNowPositionE(19), HexDataCharCountE(19), Sec20End)
    End Sub

    Private Sub Sec21Head_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec21Head.Leave
        blnInsertNum = 0
    End Sub

    ''' <summary>
    ''' Sec21 uses index 20, the highest slot any handler here touches.
    ''' </summary>
    Private Sub Sec21Head_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec21Head.MouseDown
        Call MousePositioned(TextNowPositionH(20), HexDataCharCountH(20), Sec21Head)
    End Sub

    Private Sub Sec21Context_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec21Context.Leave
        blnInsertNum = 0
    End Sub

    Private Sub Sec21Context_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Sec21Context.MouseDown
        ' Index 20 is the 21st element, the top slot of the C arrays as well as of the H arrays.
        If (blnBinaryContex) Or (Not blnBinaryContex And rbSend_U.Checked = True) Then
            Call MousePositioned(TextNowPositionC(20), HexDataCharCountC(20), Sec21Context)
        End If
    End Sub

    ''' <summary>
    ''' Section 21's trailer resets the shared flag on Leave in the same way as the other 62 fields
    ''' in this file.
    ''' </summary>
    Private Sub Sec21End_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sec21End.Leave
        blnInsertNum = 0
    End Sub

End Class
