Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMultiSection
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Redraws all 23 section text boxes from their stored bytes, in the mode picked by the
	''' send-mode radio buttons. The buttons are tested in the order A, U, T, S, V, and only the
	''' first checked one is used. If none is checked, no text box is touched. Each call passes one
	''' section's text box, byte buffer and old-mode variable, plus that section's slot in two
	''' arrays that all sections share.
	''' </summary>
	Private Sub TextContextChange()

        ' Each of the five branches makes the same 23 calls with only the mode letter changed. If
        ' a section is added, removed or renumbered, every branch needs the same edit, or that
        ' section keeps its old display in some modes.
        If rbSend_A.Checked Then 'SECTION-A ต่อ 1 data
            ' Section N always reads slot N-1 of blnASCIIMemEstablish and blnBinaryCZeroFirst, so
            ' Sec1 uses (0) and Sec23 uses (22). Both arrays must hold at least 23 elements.
            ' Otherwise the call for a section whose slot is missing throws
            ' IndexOutOfRangeException, and that section and the ones after it are never redrawn.
            Call ShowModeConvertor(Sec1Context, "A", bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            ' Sec2 pairs with slot 1 of both shared arrays, one less than its section number.
            ' Every later call keeps that offset: section N reads slot N minus 1.
            Call ShowModeConvertor(Sec2Context, "A", bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            Call ShowModeConvertor(Sec3Context, "A", bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            Call ShowModeConvertor(Sec4Context, "A", bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            Call ShowModeConvertor(Sec5Context, "A", bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            ' The array slots are written as literal constants, not computed from a loop counter.
            ' Resizing blnASCIIMemEstablish or blnBinaryCZeroFirst never changes which slot a
            ' section reads; only editing the literal in each of the five branches does.
            Call ShowModeConvertor(Sec6Context, "A", bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            Call ShowModeConvertor(Sec7Context, "A", bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            Call ShowModeConvertor(Sec8Context, "A", bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            Call ShowModeConvertor(Sec9Context, "A", bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            ' Sec10 is the first two-digit section, so its slot is (9), not (10). Writing (10)
            ' here would not throw. Sec10 would then quietly share Sec11's flags, and both
            ' sections could draw with the wrong settings.
            Call ShowModeConvertor(Sec10Context, "A", bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            Call ShowModeConvertor(Sec11Context, "A", bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            ' Sec12 reads slot 11. Its buffer bData12 and old-mode variable intSOldMode12 are
            ' separate named fields, not array elements. They have no index that can go out of
            ' range, so only the two shared arrays can raise an index error in these calls.
            Call ShowModeConvertor(Sec12Context, "A", bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            Call ShowModeConvertor(Sec13Context, "A", bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            Call ShowModeConvertor(Sec14Context, "A", bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            Call ShowModeConvertor(Sec15Context, "A", bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            ' Sec16 reads slot 15. The same two array elements are passed again in every branch
            ' below. Each section keeps one pair of flags across all five modes, not a separate
            ' pair per mode.
            Call ShowModeConvertor(Sec16Context, "A", bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            Call ShowModeConvertor(Sec17Context, "A", bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            Call ShowModeConvertor(Sec18Context, "A", bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            Call ShowModeConvertor(Sec19Context, "A", bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            ' Sec20 reads slot 19. The buffer, old-mode variable and slot are fixed for each
            ' section. Switching modes changes only the letter this section is redrawn with, never
            ' which data it is drawn from.
            Call ShowModeConvertor(Sec20Context, "A", bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            Call ShowModeConvertor(Sec21Context, "A", bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            ' Sec22 reads slot 21, the second-to-last slot. With arrays of exactly 22 elements,
            ' Sec1 to Sec22 are redrawn in mode A before the next call fails on slot 22.
            Call ShowModeConvertor(Sec22Context, "A", bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ' Sections are redrawn one at a time from 1 to 23, with no error handling around the
            ' calls. An exception in any call leaves the earlier boxes in the new mode and the
            ' later ones in the old mode.
            Call ShowModeConvertor(Sec23Context, "A", bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        ElseIf rbSend_U.Checked Then    'SECTION-U ต่อ 1 คำ
            ' In each branch, the text box, byte buffer, old-mode variable and array slot must all
            ' belong to the same section. A mismatch here draws one section's bytes into another
            ' section's box, even though the A branch is still correct.
            Call ShowModeConvertor(Sec1Context, "U", bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            ' Only the mode letter "U" differs from the matching A-branch call. The other five
            ' arguments are the same fields, so Sec2 draws the same bData2 bytes with slot 1's
            ' flags.
            Call ShowModeConvertor(Sec2Context, "U", bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            Call ShowModeConvertor(Sec3Context, "U", bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            Call ShowModeConvertor(Sec4Context, "U", bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            Call ShowModeConvertor(Sec5Context, "U", bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            ' Sec6 reads slot 5 here as in the A branch. Comparing a line with the line at the
            ' same position in another branch is the quickest check that the section's fields and
            ' slot still line up.
            Call ShowModeConvertor(Sec6Context, "U", bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            Call ShowModeConvertor(Sec7Context, "U", bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            Call ShowModeConvertor(Sec8Context, "U", bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            Call ShowModeConvertor(Sec9Context, "U", bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            Call ShowModeConvertor(Sec10Context, "U", bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            ' Sec11 reads slot 10. Because this branch runs only when A is unchecked and U is
            ' checked, these U calls never mix with A calls in a single pass.
            Call ShowModeConvertor(Sec11Context, "U", bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            Call ShowModeConvertor(Sec12Context, "U", bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            Call ShowModeConvertor(Sec13Context, "U", bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            Call ShowModeConvertor(Sec14Context, "U", bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            Call ShowModeConvertor(Sec15Context, "U", bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            ' Sec16 reads slot 15, matching its A, T, S and V calls. If this literal drifted,
            ' Sec16 would use another section's flags in U mode only, and the fault would show
            ' only after switching to U.
            Call ShowModeConvertor(Sec16Context, "U", bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            Call ShowModeConvertor(Sec17Context, "U", bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            Call ShowModeConvertor(Sec18Context, "U", bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            Call ShowModeConvertor(Sec19Context, "U", bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            Call ShowModeConvertor(Sec20Context, "U", bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            Call ShowModeConvertor(Sec21Context, "U", bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            Call ShowModeConvertor(Sec22Context, "U", bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ' This is the last U call. Because the branches form one If/ElseIf chain, the T, S and
            ' V tests are skipped once this branch has run, even if one of those buttons is also
            ' checked.
            Call ShowModeConvertor(Sec23Context, "U", bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        ElseIf rbSend_T.Checked Then    'TEXT
            ' The T branch is reached only when neither A nor U is checked. If A and T were both
            ' checked, every box would be redrawn in mode A and this branch would not run.
            Call ShowModeConvertor(Sec1Context, "T", bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            Call ShowModeConvertor(Sec2Context, "T", bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            Call ShowModeConvertor(Sec3Context, "T", bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            Call ShowModeConvertor(Sec4Context, "T", bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            Call ShowModeConvertor(Sec5Context, "T", bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            ' Sec6 reads slot 5. The mode letter "T" is passed as a string literal, so the text
            ' each box shows in this mode depends on how ShowModeConvertor handles exactly that
            ' string.
            Call ShowModeConvertor(Sec6Context, "T", bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            Call ShowModeConvertor(Sec7Context, "T", bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            Call ShowModeConvertor(Sec8Context, "T", bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            Call ShowModeConvertor(Sec9Context, "T", bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            Call ShowModeConvertor(Sec10Context, "T", bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            Call ShowModeConvertor(Sec11Context, "T", bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            ' Sec12 reads slot 11. A mistyped mode letter in one call of this branch would affect
            ' only that one section, while the other 22 would still show T mode.
            Call ShowModeConvertor(Sec12Context, "T", bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            Call ShowModeConvertor(Sec13Context, "T", bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            Call ShowModeConvertor(Sec14Context, "T", bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            Call ShowModeConvertor(Sec15Context, "T", bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            Call ShowModeConvertor(Sec16Context, "T", bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            ' Sec17 reads slot 16. Each call here finishes before the next starts, so Sec17 is
            ' redrawn only after Sec1 to Sec16 have been redrawn.
            Call ShowModeConvertor(Sec17Context, "T", bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            Call ShowModeConvertor(Sec18Context, "T", bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            Call ShowModeConvertor(Sec19Context, "T", bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            Call ShowModeConvertor(Sec20Context, "T", bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            Call ShowModeConvertor(Sec21Context, "T", bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            Call ShowModeConvertor(Sec22Context, "T", bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ' Sec23 reads slot 22, the highest slot used anywhere in this method. The arrays
            ' therefore need at least 23 elements, indices 0 to 22, and any extra elements are
            ' never read here.
            Call ShowModeConvertor(Sec23Context, "T", bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        ElseIf rbSend_S.Checked Then    'STATUS
            ' The S branch runs only when A, U and T are all unchecked and S is checked. Its calls
            ' mirror the T branch line for line, with "S" as the only change.
            Call ShowModeConvertor(Sec1Context, "S", bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            Call ShowModeConvertor(Sec2Context, "S", bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            Call ShowModeConvertor(Sec3Context, "S", bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            Call ShowModeConvertor(Sec4Context, "S", bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            ' Sec5 reads slot 4. If a section's text box is renamed, this line must change in all
            ' five branches at once. Otherwise the stale name breaks the build, or, if it still
            ' names another box, redraws the wrong box in S mode.
            Call ShowModeConvertor(Sec5Context, "S", bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            Call ShowModeConvertor(Sec6Context, "S", bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            Call ShowModeConvertor(Sec7Context, "S", bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            Call ShowModeConvertor(Sec8Context, "S", bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            Call ShowModeConvertor(Sec9Context, "S", bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            ' Sec10 reads slot 9. Here, as in every branch, the two-digit sections are the
            ' likeliest place for a wrong slot literal to be missed.
            Call ShowModeConvertor(Sec10Context, "S", bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            Call ShowModeConvertor(Sec11Context, "S", bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            Call ShowModeConvertor(Sec12Context, "S", bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            Call ShowModeConvertor(Sec13Context, "S", bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            Call ShowModeConvertor(Sec14Context, "S", bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            Call ShowModeConvertor(Sec15Context, "S", bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            ' Sec16 reads slot 15. An S-mode call has no fallback to another mode. Whatever
            ' ShowModeConvertor does with "S" is what this box shows until the next mode change.
            Call ShowModeConvertor(Sec16Context, "S", bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            Call ShowModeConvertor(Sec17Context, "S", bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            Call ShowModeConvertor(Sec18Context, "S", bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            Call ShowModeConvertor(Sec19Context, "S", bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            Call ShowModeConvertor(Sec20Context, "S", bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            Call ShowModeConvertor(Sec21Context, "S", bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            Call ShowModeConvertor(Sec22Context, "S", bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ' Sec23 reads slot 22. If this call throws, Sec1 to Sec22 already show S mode while
            ' Sec23 keeps the mode it had before.
            Call ShowModeConvertor(Sec23Context, "S", bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        ElseIf rbSend_V.Checked Then    'TRANSLATE
            ' This is the last mode tested. A sixth mode needs its own branch here with all 23
            ' calls, because there is no default branch to fall back on.
            Call ShowModeConvertor(Sec1Context, "V", bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            ' Sec2 reads slot 1 in the V branch. The V branch is checked only after the other four
            ' buttons are all found unchecked.
            Call ShowModeConvertor(Sec2Context, "V", bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            Call ShowModeConvertor(Sec3Context, "V", bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            Call ShowModeConvertor(Sec4Context, "V", bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            Call ShowModeConvertor(Sec5Context, "V", bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            Call ShowModeConvertor(Sec6Context, "V", bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            ' Sec7 reads slot 6. The six arguments keep the same order in every call in this
            ' method, so adding a parameter to ShowModeConvertor means editing all 115 calls.
            Call ShowModeConvertor(Sec7Context, "V", bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            Call ShowModeConvertor(Sec8Context, "V", bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            Call ShowModeConvertor(Sec9Context, "V", bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            Call ShowModeConvertor(Sec10Context, "V", bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            Call ShowModeConvertor(Sec11Context, "V", bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            ' Sec12 reads slot 11. Its buffer, old-mode variable and slot match the A branch
            ' exactly, so the same stored bytes are redrawn with the letter "V".
            Call ShowModeConvertor(Sec12Context, "V", bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            Call ShowModeConvertor(Sec13Context, "V", bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            Call ShowModeConvertor(Sec14Context, "V", bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            Call ShowModeConvertor(Sec15Context, "V", bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            Call ShowModeConvertor(Sec16Context, "V", bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            ' Sec17 reads slot 16. As in every branch, the order Sec1 to Sec23 sets which boxes
            ' have already changed if the pass stops partway through.
            Call ShowModeConvertor(Sec17Context, "V", bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            Call ShowModeConvertor(Sec18Context, "V", bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            Call ShowModeConvertor(Sec19Context, "V", bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            Call ShowModeConvertor(Sec20Context, "V", bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            Call ShowModeConvertor(Sec21Context, "V", bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            Call ShowModeConvertor(Sec22Context, "V", bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ' This is the final call. After it, End If is reached and the method returns with no
            ' further work, so redrawing anything beyond these 23 boxes must be done elsewhere.
            Call ShowModeConvertor(Sec23Context, "V", bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        End If

    End Sub

End Class
