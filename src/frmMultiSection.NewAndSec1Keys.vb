' Sets up the multi-section send form and handles keystrokes for section 1's Head, Context and End
' text boxes plus section 2's Head KeyDown, passing each key to shared hex-editing and text-buffer
' helpers. The constructor gives every per-section state array 23 slots, one per section, and
' turns the IME off on all Head and End boxes. Each handler picks one state set by mode: the plain
' H/C/E arrays when blnBinaryContex is True, the _U arrays when rbSend_U is checked, and, in the
' Context box only, the ASCII path when rbSend_A is checked. KeyDown, KeyPress and KeyUp of one
' box use the same slots, and paste flags raised on KeyDown are read and cleared on KeyUp.
Option Explicit On

Imports System.Threading

Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

#Region "定义"
    ''' <summary>
    ''' Builds the controls first, then starts the form in binary (hex) context and resets every
    ''' per-section editing state, so all state arrays must be sized here before any key handler can
    ''' index them.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        blnBinaryContex = True
        ' Keeps the button's designer colour so other code can put a button back to its normal
        ' look after recolouring it.
        NormalBackColor = btnOpen.BackColor
        ' ReDim with upper bound 22 gives 23 elements, index 0 to 22, so section n uses index n -
        ' 1 (Sec1 uses 0, Sec23 uses 22); the larger sizes on the field declarations no longer
        ' apply after this.
        ReDim TextNowPositionH(22)
        ReDim HexDataCharCountH(22)
        ReDim deleteCountH(22)
        ' The array literal replaces the array that ReDim just made, leaving 23 True values, so
        ' every Head box starts in insert mode; the C, E and _U blocks below follow the same
        ' pattern.
        ReDim blnInsertModeH(22) : blnInsertModeH = {True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True}
        ReDim TextNowPositionC(22)
        ReDim HexDataCharCountC(22)
        ReDim deleteCountC(22)
        ReDim blnInsertModeC(22) : blnInsertModeC = {True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True}
        ReDim TextNowPositionE(22)
        ReDim HexDataCharCountE(22)
        ReDim deleteCountE(22)
        ReDim blnInsertModeE(22) : blnInsertModeE = {True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True}
        ReDim TextNowPositionH_U(22)
        ReDim HexDataCharCountH_U(22)
        ReDim deleteCountH_U(22)
        ReDim blnInsertModeH_U(22) : blnInsertModeH_U = {True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True, True, True, True, True _
                                                     , True, True, True, True, True}
        ReDim TextNowPositionC_U(22)
        ReDim HexDataCharCountC_U(22)
        ReDim deleteCountC_U(22)
        ReDim blnInsertModeC_U(22) : blnInsertModeC_U = {True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True}
        ReDim TextNowPositionE_U(22)
        ReDim HexDataCharCountE_U(22)
        ReDim deleteCountE_U(22)
        ReDim blnInsertModeE_U(22) : blnInsertModeE_U = {True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True}
        ' Insert-mode flags for the Context boxes in ASCII send mode; the Insert key in
        ' Sec1Context_KeyDown flips the slot for that section.
        ReDim blnInsertModeC_A(22) : blnInsertModeC_A = {True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True, True, True, True, True _
                                                         , True, True, True, True, True}
        ' Upper bound 23 gives this array 24 elements, one more than the other per-section arrays;
        ' only index 0 is used in the handlers shown.
        ReDim blnCACtrlV(23)
        ReDim blnCUBCtrlV(22)
        ReDim blnHasNeedAppendSpaceH(22)
        ReDim blnHasNeedAppendSpaceC(22)
        ReDim blnHasNeedAppendSpaceE(22)
        ReDim blnHasNeedAppendSpaceH_U(22)
        ReDim blnHasNeedAppendSpaceC_U(22)
        ReDim blnHasNeedAppendSpaceE_U(22)
        ' Resets the shared receive mode in ReceiveModule each time this form is constructed.
        ReceiveModule.pReceive.rOldMode = 0
        ' These arrays are ReDimmed without a literal, so every slot starts False.
        ReDim blnBinaryCZeroFirst(22)
        ReDim blnASCIIMemEstablish(22)
        ' A 3 x 23 literal: the first index is the box kind (0 = Head, 1 = Context, 2 = End,
        ' matching the KeyUp calls) and the second is the section index, all starting True.
        blnNeedInsertSpaceBehind = {{True, True, True, True, True, True, True, True, True _
                                     , True, True, True, True, True, True, True, True, True _
                                     , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                       , True, True, True, True, True, True, True, True, True _
                                                                       , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                                                         , True, True, True, True, True, True, True, True, True _
                                                                                                         , True, True, True, True, True}}
        blnNeedInsertSpaceBehind_U = {{True, True, True, True, True, True, True, True, True _
                                       , True, True, True, True, True, True, True, True, True _
                                       , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                         , True, True, True, True, True, True, True, True, True _
                                                                         , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                                                           , True, True, True, True, True, True, True, True, True _
                                                                                                           , True, True, True, True, True}}
        blnNeedInsertSpaceBefore = {{True, True, True, True, True, True, True, True, True _
                                     , True, True, True, True, True, True, True, True, True _
                                     , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                       , True, True, True, True, True, True, True, True, True _
                                                                       , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                                                         , True, True, True, True, True, True, True, True, True _
                                                                                                         , True, True, True, True, True}}
        blnNeedInsertSpaceBefore_U = {{True, True, True, True, True, True, True, True, True _
                                       , True, True, True, True, True, True, True, True, True _
                                       , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                         , True, True, True, True, True, True, True, True, True _
                                                                         , True, True, True, True, True}, {True, True, True, True, True, True, True, True, True _
                                                                                                           , True, True, True, True, True, True, True, True, True _
                                                                                                           , True, True, True, True, True}}

        ' Turning off the IME on the Head boxes means keys reach the hex handlers as direct
        ' characters instead of composed input; the Context boxes keep their IME because the text
        ' modes accept non-ASCII text.
        Sec1Head.ImeMode = ImeMode.Disable
        Sec2Head.ImeMode = ImeMode.Disable
        Sec3Head.ImeMode = ImeMode.Disable
        Sec4Head.ImeMode = ImeMode.Disable
        Sec5Head.ImeMode = ImeMode.Disable
        Sec6Head.ImeMode = ImeMode.Disable
        Sec7Head.ImeMode = ImeMode.Disable
        Sec8Head.ImeMode = ImeMode.Disable
        Sec9Head.ImeMode = ImeMode.Disable
        Sec10Head.ImeMode = ImeMode.Disable
        Sec11Head.ImeMode = ImeMode.Disable
        Sec12Head.ImeMode = ImeMode.Disable
        Sec13Head.ImeMode = ImeMode.Disable
        Sec14Head.ImeMode = ImeMode.Disable
        Sec15Head.ImeMode = ImeMode.Disable
        Sec16Head.ImeMode = ImeMode.Disable
        Sec17Head.ImeMode = ImeMode.Disable
        Sec18Head.ImeMode = ImeMode.Disable
        Sec19Head.ImeMode = ImeMode.Disable
        Sec20Head.ImeMode = ImeMode.Disable
        Sec21Head.ImeMode = ImeMode.Disable
        Sec22Head.ImeMode = ImeMode.Disable
        Sec23Head.ImeMode = ImeMode.Disable

        ' The End boxes get the same IME setting as the Head boxes, since both are edited only as
        ' hex.
        Sec1End.ImeMode = ImeMode.Disable
        Sec2End.ImeMode = ImeMode.Disable
        Sec3End.ImeMode = ImeMode.Disable
        Sec4End.ImeMode = ImeMode.Disable
        Sec5End.ImeMode = ImeMode.Disable
        Sec6End.ImeMode = ImeMode.Disable
        Sec7End.ImeMode = ImeMode.Disable
        Sec8End.ImeMode = ImeMode.Disable
        Sec9End.ImeMode = ImeMode.Disable
        Sec10End.ImeMode = ImeMode.Disable
        Sec11End.ImeMode = ImeMode.Disable
        Sec12End.ImeMode = ImeMode.Disable
        Sec13End.ImeMode = ImeMode.Disable
        Sec14End.ImeMode = ImeMode.Disable
        Sec15End.ImeMode = ImeMode.Disable
        Sec16End.ImeMode = ImeMode.Disable
        Sec17End.ImeMode = ImeMode.Disable
        Sec18End.ImeMode = ImeMode.Disable
        Sec19End.ImeMode = ImeMode.Disable
        Sec20End.ImeMode = ImeMode.Disable
        Sec21End.ImeMode = ImeMode.Disable
        Sec22End.ImeMode = ImeMode.Disable
        Sec23End.ImeMode = ImeMode.Disable
    End Sub


#End Region

    ''' <summary>
    ''' These declared sizes are replaced by the 3 x 23 literals in the constructor.
    ''' </summary>
    Dim blnNeedInsertSpaceBehind(3, 23) As Boolean
    Dim blnNeedInsertSpaceBehind_U(3, 23) As Boolean
    Dim blnNeedInsertSpaceBefore(3, 23) As Boolean
    Dim blnNeedInsertSpaceBefore_U(3, 23) As Boolean
    ''' <summary>
    ''' One scalar that all boxes and sections pass to HexDataChar_KeyUp, unlike the per-section
    ''' arrays, so its value carries over from one box to the next.
    ''' </summary>
    Dim blnInsertNum As Integer = 0
    Dim TextNowPositionH(23) As Integer
    Dim TextNowPositionC(23) As Integer
    Dim TextNowPositionE(23) As Integer
    Dim TextNowPositionH_U(23) As Integer
    Dim TextNowPositionC_U(23) As Integer
    Dim TextNowPositionE_U(23) As Integer
    Dim HexDataCharCountH(23) As Integer
    Dim HexDataCharCountC(23) As Integer
    Dim HexDataCharCountE(23) As Integer
    Dim HexDataCharCountH_U(23) As Integer
    Dim HexDataCharCountC_U(23) As Integer
    Dim HexDataCharCountE_U(23) As Integer
    ''' <summary>
    ''' Byte slots, so each delete count can hold only 0 to 255.
    ''' </summary>
    Dim deleteCountH(23) As Byte
    Dim deleteCountC(23) As Byte
    Dim deleteCountE(23) As Byte
    Dim deleteCountH_U(23) As Byte
    Dim deleteCountC_U(23) As Byte
    Dim deleteCountE_U(23) As Byte
    Dim blnInsertModeH(23) As Boolean
    Dim blnInsertModeC(23) As Boolean
    Dim blnInsertModeE(23) As Boolean
    Dim blnInsertModeH_U(23) As Boolean
    Dim blnInsertModeC_U(23) As Boolean
    Dim blnInsertModeE_U(23) As Boolean
    Dim blnInsertModeC_A(23) As Boolean
    Dim blnCACtrlV(23) As Boolean
    Dim blnCUBCtrlV(23) As Boolean
    Dim blnHasNeedAppendSpaceH(23) As Boolean
    Dim blnHasNeedAppendSpaceC(23) As Boolean
    Dim blnHasNeedAppendSpaceE(23) As Boolean
    Dim blnHasNeedAppendSpaceH_U(23) As Boolean
    Dim blnHasNeedAppendSpaceC_U(23) As Boolean
    Dim blnHasNeedAppendSpaceE_U(23) As Boolean
    Dim blnBinaryCZeroFirst(23) As Boolean
    Dim blnASCIIMemEstablish(23) As Boolean
    ''' <summary>
    ''' Public per-section mode values, one per section, all starting at 0; the handlers shown never
    ''' read them.
    ''' </summary>
    Public intSOldMode1 As Integer = 0
    Public intSOldMode2 As Integer = 0
    Public intSOldMode3 As Integer = 0
    Public intSOldMode4 As Integer = 0
    Public intSOldMode5 As Integer = 0
    Public intSOldMode6 As Integer = 0
    Public intSOldMode7 As Integer = 0
    Public intSOldMode8 As Integer = 0
    Public intSOldMode9 As Integer = 0
    Public intSOldMode10 As Integer = 0
    Public intSOldMode11 As Integer = 0
    Public intSOldMode12 As Integer = 0
    Public intSOldMode13 As Integer = 0
    Public intSOldMode14 As Integer = 0
    Public intSOldMode15 As Integer = 0
    Public intSOldMode16 As Integer = 0
    Public intSOldMode17 As Integer = 0
    Public intSOldMode18 As Integer = 0
    Public intSOldMode19 As Integer = 0
    Public intSOldMode20 As Integer = 0
    Public intSOldMode21 As Integer = 0
    Public intSOldMode22 As Integer = 0
    Public intSOldMode23 As Integer = 0
    Dim iMicroSec As Integer = 1
    Dim blnTimer1Tick As Boolean = True
    Dim blnUniversal As Boolean = False
    ''' <summary>
    ''' A receive form instance is created together with this form, one for each frmMultiSection.
    ''' </summary>
    Dim frmReceive As New frmDataReceive


    ''' <summary>
    ''' Section 1 Head box, which takes hex only: every key is handled only in binary context or
    ''' Unicode send mode, and in any other mode the TextBox processes the key unchanged.
    ''' </summary>
    Private Sub Sec1Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec1Head.KeyDown
        If blnBinaryContex Then
            ' CtrlKeyDown reads the live keyboard state; Ctrl+V here empties the system clipboard,
            ' so a paste into a Head box has nothing to insert and whatever the user had copied is
            ' gone.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                ' Single-line If with a continued Else: Enter is suppressed so the one-line hex
                ' field gets no line break or beep; every other key goes to the one-line hex
                ' helper with section 0's Head position, character count, delete count and
                ' insert-mode slots.
                If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                    OneLineHexDataChar_KeyDown(TextNowPositionH(0), HexDataCharCountH(0), deleteCountH(0), blnInsertModeH(0), Sec1Head,
                    e.KeyCode, e.KeyValue)
            End If
        Else
            ' Outside binary context the Head box is hex-edited only in Unicode send mode, using
            ' the separate _U slots so the two modes keep apart their cursor and count state.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                Else
                    If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                        OneLineHexDataChar_KeyDown(TextNowPositionH_U(0), HexDataCharCountH_U(0), deleteCountH_U(0), blnInsertModeH_U(0), Sec1Head,
                    e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the character to the hex key-press helper with the same position and count slots as
    ''' KeyDown, plus the append-space flag for this box; in other modes the character is not
    ''' intercepted here.
    ''' </summary>
    Private Sub Sec1Head_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec1Head.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec1Head, e, TextNowPositionH(0), HexDataCharCountH(0), blnHasNeedAppendSpaceH(0))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec1Head, e, TextNowPositionH_U(0), HexDataCharCountH_U(0), blnHasNeedAppendSpaceH_U(0))
        End If
    End Sub

    ''' <summary>
    ''' Completes the key cycle for the Head box with row 0 of the space-insert tables and the
    ''' shared blnInsertNum.
    ''' </summary>
    Private Sub Sec1Head_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec1Head.KeyUp
        If blnBinaryContex Then
            HexDataChar_KeyUp(Sec1Head, e.KeyCode, e.KeyValue, TextNowPositionH(0), HexDataCharCountH(0), blnInsertModeH(0), blnNeedInsertSpaceBehind(0, 0), blnNeedInsertSpaceBefore(0, 0), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec1Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(0), HexDataCharCountH_U(0), blnInsertModeH_U(0), blnNeedInsertSpaceBehind_U(0, 0), blnNeedInsertSpaceBefore_U(0, 0), blnInsertNum)
        End If
    End Sub

    ''' <summary>
    ''' Section 1 Context box, the only box with three paths: hex in binary context, hex with _U
    ''' state in Unicode mode, and text-buffer handling in ASCII mode.
    ''' </summary>
    Private Sub Sec1Context_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec1Context.KeyDown
        ' Enter calls DataEnter with section number 1 before any mode check, so it runs in every
        ' send mode; in the hex paths it is then suppressed as well.
        If e.KeyCode = Keys.Enter Then DataEnter(Sec1Context, 1)
        If blnBinaryContex Then
            ' Unlike the Head and End boxes, a Ctrl+V here leaves the clipboard alone and only
            ' sets the paste flag, so the paste goes ahead and KeyUp then runs HexData_CharPasteUp
            ' over the pasted text.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(0) = True
            Else
                ' The Context box also goes through the one-line helper, using the C slots and the
                ' same Enter suppression as the Head box.
                If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                    OneLineHexDataChar_KeyDown(TextNowPositionC(0), HexDataCharCountC(0), deleteCountC(0), blnInsertModeC(0),
                                               Sec1Context, e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    blnCUBCtrlV(0) = True
                Else
                    If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                        OneLineHexDataChar_KeyDown(TextNowPositionC_U(0), HexDataCharCountC_U(0), deleteCountC_U(0), blnInsertModeC_U(0),
                                               Sec1Context, e.KeyCode, e.KeyValue)
                End If
            ElseIf rbSend_A.Checked Then
                ' In ASCII mode the flag is set whenever the Ctrl key itself goes down, whatever
                ' key follows, and KeyUp treats any later key release as the end of a paste.
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(0) = True
                ElseIf e.KeyCode = Keys.Insert Then
                    ' Insert flips the ASCII insert-mode slot; no other key in this mode is
                    ' handled on KeyDown.
                    blnInsertModeC_A(0) = Not blnInsertModeC_A(0)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' In ASCII mode each typed character is passed with the caret position to MakeOneAMem, along
    ''' with section 1's byte buffer bData1 and its buffer-built flag, so the byte data tracks the
    ''' box text one key at a time.
    ''' </summary>
    Private Sub Sec1Context_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec1Context.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec1Context, e, TextNowPositionC(0), HexDataCharCountC(0), blnHasNeedAppendSpaceC(0))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec1Context, e, TextNowPositionC_U(0), HexDataCharCountC_U(0), blnHasNeedAppendSpaceC_U(0))
        ElseIf rbSend_A.Checked Then
            ' The insert-mode argument is the binary-context slot blnInsertModeC(0), not the
            ' blnInsertModeC_A(0) slot that the Insert key toggles.
            MakeOneAMem(Sec1Context, e.KeyChar, Sec1Context.SelectionStart, blnInsertModeC(0), bData1, blnASCIIMemEstablish(0))
        End If
    End Sub

    ''' <summary>
    ''' KeyUp finishes what KeyDown started: a pending paste flag is handled first and cleared, and
    ''' only otherwise is the key treated as ordinary hex editing.
    ''' </summary>
    Private Sub Sec1Context_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec1Context.KeyUp
        If blnBinaryContex Then
            ' The flag is cleared right after the paste pass, so the next key-up goes back to
            ' normal hex handling.
            If blnCUBCtrlV(0) Then
                HexData_CharPasteUp(TextNowPositionC(0), HexDataCharCountC(0), blnInsertModeC(0), Sec1Context)
                blnCUBCtrlV(0) = False
            Else
                HexDataChar_KeyUp(Sec1Context, e.KeyCode, e.KeyValue, TextNowPositionC(0), HexDataCharCountC(0),
                                  blnInsertModeC(0), blnNeedInsertSpaceBehind(1, 0), blnNeedInsertSpaceBefore(1, 0), blnInsertNum)
                ' HexData_CharScanToRight runs only when nKeyDown counts two or more key-downs and
                ' bKeyInMiddle is set.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then HexData_CharScanToRight(Sec1Context)
            End If
        ElseIf rbSend_U.Checked Then
            ' Same paste-then-clear order as in binary context, but on the _U slots; the
            ' blnCUBCtrlV(0) flag is shared by both modes.
            If blnCUBCtrlV(0) Then
                HexData_CharPasteUp(TextNowPositionC_U(0), HexDataCharCountC_U(0), blnInsertModeC_U(0), Sec1Context)
                blnCUBCtrlV(0) = False
            Else
                HexDataChar_KeyUp(Sec1Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(0), HexDataCharCountC_U(0),
                                  blnInsertModeC_U(0), blnNeedInsertSpaceBehind_U(1, 0), blnNeedInsertSpaceBefore_U(1, 0), blnInsertNum)
                ' Same follow-up scan as in binary context, run after the Unicode-mode key-up.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then HexData_CharScanToRight(Sec1Context)
            End If
        ElseIf rbSend_A.Checked Then
            ' Clearing the flag first means a second key-up in the same Ctrl sequence will not
            ' rebuild the buffer again.
            If blnCACtrlV(0) Then
                blnCACtrlV(0) = False
                ' MakeACtrlVMem rebuilds the buffer from the pasted text at the caret; after that
                ' bData1 is reassigned below from the whole box text by whichever encoding test
                ' passes.
                MakeACtrlVMem(Sec1Context, Sec1Context.SelectionStart, blnInsertModeC(0), bData1, blnASCIIMemEstablish(0))
                ' Encodings are tried in a fixed order: Traditional, then Simplified, then ASCII,
                ' then Unicode as the fallback, and the first test that passes decides both bData1
                ' and the send mode.
                Dim Msg() As Byte = CStr2TBinA(Sec1Context.Text)
                ' Each test converts the text once to check it and once more to store it in
                ' bData1, so both results come from the same text.
                If isTraditional(Msg) Then
                    bData1 = CStr2TBinA(Sec1Context.Text)
                    ' Changing the checked radio button moves later keys in this box onto the
                    ' Traditional path; the Simplified and Unicode branches do the same for their
                    ' buttons.
                    rbSend_T.Checked = True
                Else
                    Msg = CStr2SBinA(Sec1Context.Text)
                    If isSimplified(Msg) Then
                        bData1 = CStr2SBinA(Sec1Context.Text)
                        rbSend_S.Checked = True
                    Else
                        Msg = CStr2ABinA(Sec1Context.Text)
                        ' Only pure ASCII leaves the mode unchanged; text that passes none of the
                        ' three tests falls through to Unicode bytes.
                        If isASCII(Msg) Then
                            bData1 = CStr2ABinA(Sec1Context.Text)
                        Else
                            bData1 = CStr2UBinA(Sec1Context.Text)
                            rbSend_U.Checked = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Section 1 End box, which mirrors the Head box: same Ctrl+V clipboard clearing and Enter
    ''' suppression, but on the E slots and row 2 of the space tables.
    ''' </summary>
    Private Sub Sec1End_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec1End.KeyDown
        If blnBinaryContex Then
            ' Same clipboard clearing as the Head box, so the End box also accepts no pasted text.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                    OneLineHexDataChar_KeyDown(TextNowPositionE(0), HexDataCharCountE(0), deleteCountE(0), blnInsertModeE(0), Sec1End,
                    e.KeyCode, e.KeyValue)
            End If
        Else
            ' In Unicode mode the End box uses the E_U slots; in any other non-binary mode its
            ' keys are left to the TextBox.
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                Else
                    If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                        OneLineHexDataChar_KeyDown(TextNowPositionE_U(0), HexDataCharCountE_U(0), deleteCountE_U(0), blnInsertModeE_U(0), Sec1End,
                    e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the character with the End box's position, count and append-space slots, in step with
    ''' KeyDown.
    ''' </summary>
    Private Sub Sec1End_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Sec1End.KeyPress
        If blnBinaryContex Then
            HexDataChar_KeyPress(Sec1End, e, TextNowPositionE(0), HexDataCharCountE(0), blnHasNeedAppendSpaceE(0))
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(Sec1End, e, TextNowPositionE_U(0), HexDataCharCountE_U(0), blnHasNeedAppendSpaceE_U(0))
        End If
    End Sub

    ''' <summary>
    ''' Ends the key cycle for the End box with row 2 of the space-insert tables and the shared
    ''' blnInsertNum.
    ''' </summary>
    Private Sub Sec1End_KeyUp(sender As Object, e As KeyEventArgs) Handles Sec1End.KeyUp
        If blnBinaryContex Then
            ' Row 2 with section index 0 picks End-box space flags for section 1, while the Head
            ' uses row 0 and the Context row 1.
            HexDataChar_KeyUp(Sec1End, e.KeyCode, e.KeyValue, TextNowPositionE(0), HexDataCharCountE(0), blnInsertModeE(0), blnNeedInsertSpaceBehind(2, 0), blnNeedInsertSpaceBefore(2, 0), blnInsertNum)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyUp(Sec1End, e.KeyCode, e.KeyValue, TextNowPositionE_U(0), HexDataCharCountE_U(0), blnInsertModeE_U(0), blnNeedInsertSpaceBehind_U(2, 0), blnNeedInsertSpaceBefore_U(2, 0), blnInsertNum)
        End If
    End Sub

    ''' <summary>
    ''' Section 2 Head box repeats Sec1Head_KeyDown with index 1 (section number minus one) in every
    ''' H and H_U array, so its state never mixes with section 1's.
    ''' </summary>
    Private Sub Sec2Head_KeyDown(sender As Object, e As KeyEventArgs) Handles Sec2Head.KeyDown
        If blnBinaryContex Then
            ' Ctrl+V clears the clipboard here too, so section 2's Head box also takes no pasted
            ' text.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
            Else
                If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                    OneLineHexDataChar_KeyDown(TextNowPositionH(1), HexDataCharCountH(1), deleteCountH(1), blnInsertModeH(1), Sec2Head,
                    e.KeyCode, e.KeyValue)
            End If
        Else
            If rbSend_U.Checked Then
                If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                Else
                    ' Unicode mode uses the H_U slots at index 1, following the same Enter rule as
                    ' the binary branch.
                    If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True Else _
                        OneLineHexDataChar_KeyDown(TextNowPositionH_U(1), HexDataCharCountH_U(1), deleteCountH_U(1), blnInsertModeH_U(1), Sec2Head,
                    e.KeyCode, e.KeyValue)
                End If
            End If
        End If
    End Sub
End Class
