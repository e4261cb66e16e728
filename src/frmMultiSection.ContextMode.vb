' Switches the displayed context of all 23 sections between a binary view and a non-binary view
' each time the mode button is clicked. The click handler forwards to a parameterless routine.
' That routine first runs CheckCZeroFirst, then reads and flips the shared flag blnBinaryContex.
' Leaving binary mode hands off to TextContextChange. Entering it calls ShowModeConvertor once per
' section, in section order, with that section's context control, data array, saved mode and two
' per-section flags.
Option Explicit On

Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Kept separate from the routine below so the toggle can also be started from code that has no
    ''' event arguments.
    ''' </summary>
    Private Sub btnContextMode_Click(sender As System.Object, e As System.EventArgs) Handles btnContextMode.Click
        btnContextModeClick()
    End Sub
    ''' <summary>
    ''' CheckCZeroFirst runs before the flag is flipped, so it sees blnBinaryContex still holding
    ''' the mode being left.
    ''' </summary>
    Private Sub btnContextModeClick()
        'Context Mode的轉換
        CheckCZeroFirst()

        'blnBinaryContex每次執行之後就會改變
        If blnBinaryContex Then
            ' The button text and the flag are changed together, so the label names the mode in
            ' effect once this branch finishes.
            btnContextMode.Text = "Not_Binary Context"
            blnBinaryContex = False
            TextContextChange()
        Else
            btnContextMode.Text = "Now is Binary Context"
            blnBinaryContex = True

            ' Section numbers are one-based while blnASCIIMemEstablish and blnBinaryCZeroFirst are
            ' zero-based: Sec1 reads index 0 and Sec23 reads index 22. Every call passes the same
            ' "B"c mode character.
            ShowModeConvertor(Sec1Context, "B"c, bData1, blnASCIIMemEstablish(0), intSOldMode1, blnBinaryCZeroFirst(0))
            ShowModeConvertor(Sec2Context, "B"c, bData2, blnASCIIMemEstablish(1), intSOldMode2, blnBinaryCZeroFirst(1))
            ShowModeConvertor(Sec3Context, "B"c, bData3, blnASCIIMemEstablish(2), intSOldMode3, blnBinaryCZeroFirst(2))
            ShowModeConvertor(Sec4Context, "B"c, bData4, blnASCIIMemEstablish(3), intSOldMode4, blnBinaryCZeroFirst(3))
            ShowModeConvertor(Sec5Context, "B"c, bData5, blnASCIIMemEstablish(4), intSOldMode5, blnBinaryCZeroFirst(4))
            ShowModeConvertor(Sec6Context, "B"c, bData6, blnASCIIMemEstablish(5), intSOldMode6, blnBinaryCZeroFirst(5))
            ShowModeConvertor(Sec7Context, "B"c, bData7, blnASCIIMemEstablish(6), intSOldMode7, blnBinaryCZeroFirst(6))
            ShowModeConvertor(Sec8Context, "B"c, bData8, blnASCIIMemEstablish(7), intSOldMode8, blnBinaryCZeroFirst(7))
            ShowModeConvertor(Sec9Context, "B"c, bData9, blnASCIIMemEstablish(8), intSOldMode9, blnBinaryCZeroFirst(8))
            ShowModeConvertor(Sec10Context, "B"c, bData10, blnASCIIMemEstablish(9), intSOldMode10, blnBinaryCZeroFirst(9))
            ShowModeConvertor(Sec11Context, "B"c, bData11, blnASCIIMemEstablish(10), intSOldMode11, blnBinaryCZeroFirst(10))
            ShowModeConvertor(Sec12Context, "B"c, bData12, blnASCIIMemEstablish(11), intSOldMode12, blnBinaryCZeroFirst(11))
            ShowModeConvertor(Sec13Context, "B"c, bData13, blnASCIIMemEstablish(12), intSOldMode13, blnBinaryCZeroFirst(12))
            ShowModeConvertor(Sec14Context, "B"c, bData14, blnASCIIMemEstablish(13), intSOldMode14, blnBinaryCZeroFirst(13))
            ShowModeConvertor(Sec15Context, "B"c, bData15, blnASCIIMemEstablish(14), intSOldMode15, blnBinaryCZeroFirst(14))
            ShowModeConvertor(Sec16Context, "B"c, bData16, blnASCIIMemEstablish(15), intSOldMode16, blnBinaryCZeroFirst(15))
            ShowModeConvertor(Sec17Context, "B"c, bData17, blnASCIIMemEstablish(16), intSOldMode17, blnBinaryCZeroFirst(16))
            ShowModeConvertor(Sec18Context, "B"c, bData18, blnASCIIMemEstablish(17), intSOldMode18, blnBinaryCZeroFirst(17))
            ShowModeConvertor(Sec19Context, "B"c, bData19, blnASCIIMemEstablish(18), intSOldMode19, blnBinaryCZeroFirst(18))
            ShowModeConvertor(Sec20Context, "B"c, bData20, blnASCIIMemEstablish(19), intSOldMode20, blnBinaryCZeroFirst(19))
            ShowModeConvertor(Sec21Context, "B"c, bData21, blnASCIIMemEstablish(20), intSOldMode21, blnBinaryCZeroFirst(20))
            ShowModeConvertor(Sec22Context, "B"c, bData22, blnASCIIMemEstablish(21), intSOldMode22, blnBinaryCZeroFirst(21))
            ShowModeConvertor(Sec23Context, "B"c, bData23, blnASCIIMemEstablish(22), intSOldMode23, blnBinaryCZeroFirst(22))
        End If
    End Sub
End Class
