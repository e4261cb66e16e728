' Keeps shared settings holders and the editing logic for a hex-entry text box whose text is laid
' out in three-character cells of two hex digits and a space, plus conversions between byte
' arrays, that spaced hex form and text in several code pages. The key handlers take the caller's
' caret position, cell offset (HexDataCharCount, 0 to 2), delete counter and insert flag by
' reference, update them, and edit a late-bound text object that must expose Text, TextLength,
' SelectionStart and MaxLength. KeyDown and KeyUp share KeyDownKeyCode, KeyUpKeyCode and nKeyDown
' to count repeats of one hex key. The Make*Mem routines build or grow a byte mirror of the text
' with ReDim Preserve.
Imports System.Text

Module privateModule
    ''' <summary>
    ''' These instances live for the whole run and are shared by every caller of the module; the
    ''' holder classes below store what they are given without checks, so a reader sees whatever the
    ''' last writer set.
    ''' </summary>
    Public USelection As New Selection
    Public RSettings As New RSSettings
    Public Heads As New HeadASettings
    Public nLCID As New intLCID
    Public nKeyDown As New numericKeyDownNoUpTimes
    Public iEncodingCode As New getEncodingCode
    Public iUniversal_US As New iUniversal_U
    ''' <summary>
    ''' Last hex-digit key seen by a KeyDown handler; a different hex key replaces it and resets the
    ''' repeat count to 0.
    ''' </summary>
    Dim KeyDownKeyCode As Keys
    ''' <summary>
    ''' Last hex-digit key released, written by HexDataChar_KeyUp; when the next KeyDown is for this
    ''' same key the repeat count goes back to 0, so holding a key keeps counting while pressing it
    ''' again after release starts over. It starts as Keys.V, which is not a hex-digit key, so the
    ''' first press of any hex key goes straight to counting.
    ''' </summary>
    Dim KeyUpKeyCode As Keys = Keys.V
    Dim blnKeyDownNoUp As Boolean
    ''' <summary>
    ''' Two parallel sets of selected-index integers and flags, the second set carrying the 2
    ''' suffix, plus one extra main auto-load flag; each property is a plain get/set of its backing
    ''' field with no range check, so an index is only valid for a list if the caller stored a valid
    ''' one. Defaults are 0 and False.
    ''' </summary>
    Public Class RSSettings
        Private iCOMSelectedIndex As Integer
        Private iBaudSelectedIndex As Integer
        Private iParitySelectedIndex As Integer
        Private iDataBitsSelectedIndex As Integer
        Private iStopBitsSelectedIndex As Integer
        Private iHandShakingSelectedIndex As Integer
        Private iDefineSelf As Integer
        Private bAutoLoad As Boolean
        Private iCOMSelectedIndex2 As Integer
        Private iBaudSelectedIndex2 As Integer
        Private iParitySelectedIndex2 As Integer
        Private iDataBitsSelectedIndex2 As Integer
        Private iStopBitsSelectedIndex2 As Integer
        Private iHandShakingSelectedIndex2 As Integer
        Private iDefineSelf2 As Integer
        Private bAutoLoad2 As Boolean
        Private bAutoLoadMain As Boolean
        Property intDefineSelf() As Integer
            Get
                Return iDefineSelf
            End Get
            Set(ByVal Value As Integer)
                iDefineSelf = Value
            End Set
        End Property
        Property intDefineSelf2() As Integer
            Get
                Return iDefineSelf2
            End Get
            Set(ByVal Value As Integer)
                iDefineSelf2 = Value
            End Set
        End Property
        Property cmbComnSelectedIndex() As Integer
            Get
                Return iCOMSelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iCOMSelectedIndex = Value
            End Set
        End Property
        Property cmbComnSelectedIndex2() As Integer
            Get
                Return iCOMSelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iCOMSelectedIndex2 = Value
            End Set
        End Property
        Property cmbBaudSelectedIndex() As Integer
            Get
                Return iBaudSelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iBaudSelectedIndex = Value
            End Set
        End Property
        Property cmbBaudSelectedIndex2() As Integer
            Get
                Return iBaudSelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iBaudSelectedIndex2 = Value
            End Set
        End Property
        Property cmbParitySelectedIndex() As Integer
            Get
                Return iParitySelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iParitySelectedIndex = Value
            End Set
        End Property
        Property cmbParitySelectedIndex2() As Integer
            Get
                Return iParitySelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iParitySelectedIndex2 = Value
            End Set
        End Property
        Property cmbDataBitsSelectedIndex() As Integer
            Get
                Return iDataBitsSelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iDataBitsSelectedIndex = Value
            End Set
        End Property
        Property cmbDataBitsSelectedIndex2() As Integer
            Get
                Return iDataBitsSelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iDataBitsSelectedIndex2 = Value
            End Set
        End Property
        Property cmbStopBitsSelectedIndex() As Integer
            Get
                Return iStopBitsSelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iStopBitsSelectedIndex = Value
            End Set
        End Property
        Property cmbStopBitsSelectedIndex2() As Integer
            Get
                Return iStopBitsSelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iStopBitsSelectedIndex2 = Value
            End Set
        End Property
        Property cmbHandShakingSelectedIndex() As Integer
            Get
                Return iHandShakingSelectedIndex
            End Get
            Set(ByVal Value As Integer)
                iHandShakingSelectedIndex = Value
            End Set
        End Property
        Property cmbHandShakingSelectedIndex2() As Integer
            Get
                Return iHandShakingSelectedIndex2
            End Get
            Set(ByVal Value As Integer)
                iHandShakingSelectedIndex2 = Value
            End Set
        End Property
        Property blnAutoLoad() As Boolean
            Get
                Return bAutoLoad
            End Get
            Set(ByVal Value As Boolean)
                bAutoLoad = Value
            End Set
        End Property
        Property blnAutoLoad2() As Boolean
            Get
                Return bAutoLoad2
            End Get
            Set(ByVal Value As Boolean)
                bAutoLoad2 = Value
            End Set
        End Property
        Property blnAutoLoadMain() As Boolean
            Get
                Return bAutoLoadMain
            End Get
            Set(ByVal Value As Boolean)
                bAutoLoadMain = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Holds the one-letter choice that ShowUSelect and ShowUMSelect compare against "T", "S", "K",
    ''' "J" and "V"; any other value, including the initial Nothing, leaves their outputs untouched.
    ''' </summary>
    Public Class Selection
        Private rbSelection As String
        Property rbSelect() As String
            Get
                Return rbSelection
            End Get
            Set(ByVal Value As String)
                rbSelection = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Stores two flags and a head string; sHead starts as an empty string rather than Nothing, so
    ''' reading strHead before any assignment gives a usable string.
    ''' </summary>
    Public Class HeadASettings
        Private bAutoLoad_H As Boolean
        Private bAddHead As Boolean
        Private sHead As String = ""
        Property blnAutoLoad_H() As Boolean
            Get
                Return bAutoLoad_H
            End Get
            Set(ByVal Value As Boolean)
                bAutoLoad_H = Value
            End Set
        End Property
        Property blnAddHead() As Boolean
            Get
                Return bAddHead
            End Get
            Set(ByVal Value As Boolean)
                bAddHead = Value
            End Set
        End Property
        Property strHead() As String
            Get
                Return sHead
            End Get
            Set(ByVal Value As String)
                sHead = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Holds one integer locale ID behind the iLCID property; it reads 0 until set.
    ''' </summary>
    Public Class intLCID
        Private intLocaleID As Integer
        Property iLCID() As Integer
            Get
                Return intLocaleID
            End Get
            Set(ByVal Value As Integer)
                intLocaleID = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' iKeyDown is the repeat count kept by the KeyDown handlers. bKeyInMiddle is set by
    ''' HexDataChar_KeyPress.
    ''' </summary>
    Public Class numericKeyDownNoUpTimes
        ''' <summary>
        ''' Reset to 0 when a different hex key goes down or when the key going down is the one last
        ''' released; raised by one on each further KeyDown of the same key, so auto-repeat while a
        ''' key is held keeps increasing it.
        ''' </summary>
        Private intKeyDown As Integer = 0
        Private blnKeyInMiddle As Boolean
        Public Property iKeyDown() As Integer
            Get
                Return intKeyDown
            End Get
            Set(ByVal Value As Integer)
                intKeyDown = Value
            End Set
        End Property
        Public Property bKeyInMiddle() As Boolean
            Get
                Return blnKeyInMiddle
            End Get
            Set(ByVal Value As Boolean)
                blnKeyInMiddle = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Fixed, ordered integer table that is read only by position through GetEncodingCode.
    ''' </summary>
    Public Class getEncodingCode
        Private arEncodingCode() As Integer = {37, 437, 500, 708, 720, 737, 775, 850, 852, 855, 857, 858, 860, 861, 862, 863, 864, 865, 866, 869, 870, 874, 875, 932, 936, 949, 950, 1026, 1047, 1140, 1141, 1142, 1143, 1144, 1145, 1146, _
                1147, 1148, 1149, 1200, 1250, 1251, 1252, 1253, 1254, 1255, 1256, 1257, 1258, 1361, 10000, 10001, 10002, 10003, 10004, 10005, 10006, 10007, 10008, 10010, 10017, 10021, 10029, 10079, 10081, 10082, 20000, 20001, 20002, _
                20003, 20004, 20005, 20105, 20106, 20107, 20108, 20261, 20269, 20273, 20277, 20278, 20280, 20284, 20285, 20290, 20297, 20420, 20423, 20424, 20833, 20838, 20866, 20871, 20880, 20905, 20924, 20932, 20936, 20949, 21025, 21866, 28591, 28592, 28593, 28594, 28595, _
                28596, 28597, 28598, 28599, 28603, 28605, 29001, 38598, 50220, 50221, 50222, 50225, 50227, 51932, 51936, 51949, 52936, 54936, 57002, 57003, 57004, 57005, 57006, 57007, 57008, 57009, 57010, 57011}
        ''' <summary>
        ''' Returns the entry at zero-based index i, so each entry's position is its key: inserting,
        ''' removing or reordering values changes what every later index returns. An index below 0
        ''' or at or past the array length throws IndexOutOfRangeException.
        ''' </summary>
        Public Function GetEncodingCode(ByVal i As Integer) As Integer
            GetEncodingCode = arEncodingCode(i)
        End Function
    End Class
    ''' <summary>
    ''' Holds the code page number read by the "V" branches of ShowUSelect and ShowUMSelect, which
    ''' pass it straight to Encoding.GetEncoding; a number the platform does not support makes those
    ''' calls throw.
    ''' </summary>
    Public Class iUniversal_U
        Private intCodePage As Integer
        Property iCodePage() As Integer
            Get
                Return intCodePage
            End Get
            Set(ByVal Value As Integer)
                intCodePage = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Updates the caller's caret state for one KeyDown in the multi-line hex box, where iLineChar
    ''' is the character count of one line. HexDataCharCount is the caret's offset inside a cell: 0
    ''' before the first digit, 1 before the second, 2 before the space. Arrow, paging, Home and End
    ''' keys only recompute position and offset and zero deleteCount; Delete and Back edit
    ''' rTextObject.Text; Insert flips the mode flag. A zero iLineChar makes Home and End throw
    ''' DivideByZeroException through Mod.
    ''' </summary>
    Public Sub HexDataChar_KeyDown(ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, ByRef deleteCount As Integer, ByRef blnInsertMode As Boolean, ByRef rTextObject As Object, ByVal KeyCode As System.Windows.Forms.Keys, ByVal KeyValue As Integer, ByVal iLineChar As Integer)
        KeyValue = KeyValue And Keys.KeyCode ' Mono keeps the modifier bits in KeyValue
        ' IsNumeric on "&H" plus the key's character is true only when that character is a hex
        ' digit. Trace of holding A: the first KeyDown records A and sets the count to 0, then the
        ' next block raises it to 1, and each auto-repeat adds 1. Once HexDataChar_KeyUp has
        ' stored A as last released, pressing A again resets the count to 0.
        If IsNumeric("&H" & Chr(KeyValue)) Then
            If Not KeyDownKeyCode = KeyCode Then
                KeyDownKeyCode = KeyCode
                nKeyDown.iKeyDown = 0
            End If
        End If
        ' Kept after the block above so a newly recorded key is counted in the same call; when the
        ' key equals KeyUpKeyCode the count returns to 0 instead.
        If IsNumeric("&H" & Chr(KeyValue)) Then
            If Not KeyUpKeyCode = KeyCode Then
                If KeyDownKeyCode = KeyCode Then
                    nKeyDown.iKeyDown += 1
                End If
            Else
                nKeyDown.iKeyDown = 0
            End If
        End If
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        ' Static, so one value is shared by every call and every text box using this routine; each
        ' case that reads it assigns it first, so no value from an earlier call is used.
        Static CmpRslt As Integer
        Select Case KeyCode
            ' Moves one character left and stops at 0; the offset is rebuilt from the position,
            ' e.g. moving from 5 to 4 gives 4 Mod 3 = 1, the second digit of the second cell.
            Case System.Windows.Forms.Keys.Left
                TextNowPosition = TextNowPosition - 1
                If TextNowPosition = -1 Then
                    TextNowPosition = 0
                End If
                'Fix this bug about space 
                'in the 2HexData char mode each time move next (toward right)
                'the other and of the move next sequence must be 'ending with a space
                HexDataCharCount = TextNowPosition Mod 3
                deleteCount = 0
            ' Moves one character right and advances the offset, wrapping 3 back to 0 at the start
            ' of the next cell; past the end the position is held at TextLength.
            Case System.Windows.Forms.Keys.Right
                TextNowPosition = TextNowPosition + 1
                HexDataCharCount += 1
                If TextNowPosition <= rTextObject.TextLength Then
                    If HexDataCharCount = 3 Then
                        HexDataCharCount = 0
                    End If
                Else
                    TextNowPosition = rTextObject.TextLength
                End If
                deleteCount = 0
            ' Goes up one line only when the result stays above 0, so on the first line, or at
            ' exactly the first character of the second line, the caret stays put; e.g. iLineChar
            ' 48 and position 50 give 2.
            Case System.Windows.Forms.Keys.Up
                CmpRslt = TextNowPosition - iLineChar
                If CmpRslt > 0 Then
                    TextNowPosition = CmpRslt
                    HexDataCharCount = rTextObject.TextLength Mod 3
                End If
                deleteCount = 0
            ' Goes down one line or, when that would reach or pass the end, to TextLength with the
            ' offset taken from the length; e.g. iLineChar 48, position 10 and TextLength 40 give
            ' 40 with offset 40 Mod 3 = 1.
            Case System.Windows.Forms.Keys.Down
                CmpRslt = TextNowPosition + iLineChar
                If CmpRslt >= rTextObject.TextLength Then
                    TextNowPosition = rTextObject.TextLength
                    HexDataCharCount = rTextObject.TextLength Mod 3
                Else
                    TextNowPosition = CmpRslt
                End If
                deleteCount = 0
            ' Jumps back MaxLength lines of iLineChar characters, reading MaxLength from the
            ' late-bound text object; the caret moves only when the resulting position is above 0,
            ' and the offset is then set from the text length.
            Case System.Windows.Forms.Keys.PageUp
                CmpRslt = TextNowPosition - (iLineChar * rTextObject.MaxLength)
                If CmpRslt < 0 Then
                    For iTemp1 = rTextObject.MaxLength To 0
                        CmpRslt = TextNowPosition - (iLineChar * iTemp1)
                        If CmpRslt < 0 Then
                        Else
                            Exit For
                        End If
                    Next
                End If
                If CmpRslt > 0 Then
                    TextNowPosition = CmpRslt
                    HexDataCharCount = rTextObject.TextLength Mod 3
                End If
                deleteCount = 0
            ' Jumps forward MaxLength lines, and any result at or past the end puts the caret at
            ' TextLength. For PageUp and PageDown HexDataChar_KeyUp later replaces the position
            ' with the control's SelectionStart, so the control's own caret placement wins.
            Case System.Windows.Forms.Keys.PageDown
                CmpRslt = TextNowPosition + (iLineChar * rTextObject.MaxLength)
                If CmpRslt > 0 Then
                    For iTemp2 = rTextObject.MaxLength To 0
                        CmpRslt = TextNowPosition + (iLineChar * iTemp2)
                        If CmpRslt <= rTextObject.TextLength Then
                            Exit For
                        End If
                    Next
                End If
                If CmpRslt >= rTextObject.TextLength Then
                    TextNowPosition = rTextObject.TextLength
                    HexDataCharCount = rTextObject.TextLength Mod 3
                Else
                    TextNowPosition = CmpRslt
                End If
                deleteCount = 0
            ' Moves to the start of the current line by subtracting the remainder of the position
            ' over iLineChar; e.g. iLineChar 48 and position 100 give 100 - 4 = 96 with offset 0.
            ' Both branches give the same position when the caret is on the first line.
            Case System.Windows.Forms.Keys.Home
                If TextNowPosition < iLineChar Then
                    'The first line position
                    TextNowPosition = 0
                    HexDataCharCount = 0
                Else
                    'Not the first line position
                    TextNowPosition = TextNowPosition - (TextNowPosition Mod iLineChar)
                    HexDataCharCount = 0
                End If
                deleteCount = 0
            ' Moves to the start of the next line: on the first line to iLineChar with offset 2,
            ' otherwise to the position plus the distance to the next multiple of iLineChar, e.g.
            ' 100 + (48 - 4) = 144 with offset 144 Mod 3 = 0. The result is not limited to
            ' TextLength.
            Case System.Windows.Forms.Keys.End
                If TextNowPosition < iLineChar Then
                    TextNowPosition = iLineChar
                    HexDataCharCount = 2
                Else
                    TextNowPosition = TextNowPosition + (iLineChar - TextNowPosition Mod iLineChar)
                    HexDataCharCount = TextNowPosition Mod 3
                End If
                deleteCount = 0
            ' A character is removed only on the second consecutive Delete while the caret is at
            ' offset 0; the first press only counts. Navigation and other keys zero deleteCount,
            ' so the two presses must come together. SelectionStart is restored afterwards because
            ' assigning Text can move the control's caret.
            Case System.Windows.Forms.Keys.Delete
                If rTextObject.Text <> "" Then
                    If TextNowPosition < rTextObject.TextLength Then  'Not yet at the end
                        deleteCount += 1
                        If HexDataCharCount = 0 Then
                            If deleteCount = 2 Then
                                rTextObject.Text = rTextObject.Text.Remove(TextNowPosition, 1)
                            Else
                                'do nothin'
                            End If
                        ElseIf HexDataCharCount = 1 Then
                            'do nothing
                        End If
                        If deleteCount = 2 Then
                            deleteCount = 0
                        End If
                    Else
                        'do nothing for end of text.
                    End If
                    rTextObject.SelectionStart = TextNowPosition
                End If
            ' Removes the character before the caret and moves left one. When the caret started at
            ' offset 2, just after a pair's second digit, and this is the second consecutive Back,
            ' the digit before is removed too. Trace: "AB CD " with caret 5 and deleteCount
            ' already 1 removes D, then C, leaving "AB  " with caret 3 and offset 0.
            Case System.Windows.Forms.Keys.Back
                If (rTextObject.Text <> "") And (TextNowPosition <> 0) Then
                    TextNowPosition = TextNowPosition - 1
                    If TextNowPosition < 0 Then
                        HexDataCharCount = 0
                        TextNowPosition = 0
                    End If
                    If Not TextNowPosition < 0 Then
                        rTextObject.Text = rTextObject.Text.Remove(TextNowPosition, 1)
                    End If
                    deleteCount += 1
                    If HexDataCharCount = 2 Then
                        If deleteCount = 2 Then
                            TextNowPosition = TextNowPosition - 1
                            rTextObject.Text = rTextObject.Text.Remove(TextNowPosition, 1)
                        End If
                    End If
                    If deleteCount = 2 Then deleteCount = 0 'reset to 0
                    HexDataCharCount = TextNowPosition Mod 3
                    rTextObject.SelectionStart = TextNowPosition
                Else
                End If
            ' Toggles only the caller's flag; HexDataChar_KeyUp reads it to decide whether to add
            ' spaces around digits typed inside the text.
            Case System.Windows.Forms.Keys.Insert
                blnInsertMode = Not blnInsertMode
            ' Every other key, hex digits included, breaks a Delete or Back pair by zeroing
            ' deleteCount.
            Case Else
                deleteCount = 0
        End Select
    End Sub
    ''' <summary>
    ''' Single-line variant. Up and Down act as Left and Right, and Home and End go to the ends of
    ''' the text.
    ''' </summary>
    Public Sub OneLineHexDataChar_KeyDown(ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, ByRef deleteCount As Integer, ByRef blnInsertMode As Boolean, _
    ByRef rTextObject As Object, ByVal KeyCode As System.Windows.Forms.Keys, ByVal KeyValue As Integer)
        ' Masking with Keys.KeyCode keeps only the key code, so a value that also carries modifier
        ' flags such as Keys.Shift still maps to the plain digit or letter character tested below.
        KeyValue = KeyValue And Keys.KeyCode
        If IsNumeric("&H" & Chr(KeyValue)) Then
            If Not KeyDownKeyCode = KeyCode Then
                KeyDownKeyCode = KeyCode
                nKeyDown.iKeyDown = 0
            End If
        End If
        If IsNumeric("&H" & Chr(KeyValue)) Then
            If Not KeyUpKeyCode = KeyCode Then
                If KeyDownKeyCode = KeyCode Then
                    nKeyDown.iKeyDown += 1
                End If
            Else
                nKeyDown.iKeyDown = 0
            End If
        End If
        ' Left, Right, Delete and Insert behave as in HexDataChar_KeyDown; there are no paging
        ' cases here, so PageUp and PageDown fall to the default case and only zero deleteCount.
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Left
                TextNowPosition = TextNowPosition - 1
                If TextNowPosition = -1 Then
                    TextNowPosition = 0
                End If
                HexDataCharCount = TextNowPosition Mod 3
                deleteCount = 0
            Case System.Windows.Forms.Keys.Right
                TextNowPosition = TextNowPosition + 1
                HexDataCharCount += 1
                If TextNowPosition <= rTextObject.TextLength Then
                    If HexDataCharCount = 3 Then
                        HexDataCharCount = 0
                    End If
                Else
                    TextNowPosition = rTextObject.TextLength
                End If
                deleteCount = 0
            Case System.Windows.Forms.Keys.Up
                TextNowPosition = TextNowPosition - 1
                If TextNowPosition = -1 Then
                    TextNowPosition = 0
                End If
                HexDataCharCount = TextNowPosition Mod 3
                deleteCount = 0
            Case System.Windows.Forms.Keys.Down
                TextNowPosition = TextNowPosition + 1
                HexDataCharCount += 1
                If TextNowPosition <= rTextObject.TextLength Then
                    If HexDataCharCount = 3 Then
                        HexDataCharCount = 0
                    End If
                Else
                    TextNowPosition = rTextObject.TextLength
                End If
                deleteCount = 0
            Case System.Windows.Forms.Keys.Home
                TextNowPosition = 0
                HexDataCharCount = 0
                deleteCount = 0
            ' End puts the caret after the last character and sets offset 2 whatever the length,
            ' unlike Right, which derives the offset by counting.
            Case System.Windows.Forms.Keys.End
                TextNowPosition = rTextObject.TextLength
                HexDataCharCount = 2
                deleteCount = 0
            Case System.Windows.Forms.Keys.Delete
                If rTextObject.Text <> "" Then
                    If TextNowPosition < rTextObject.TextLength Then  'Not yet at the end
                        deleteCount += 1
                        If HexDataCharCount = 0 Then
                            If deleteCount = 2 Then
                                rTextObject.Text = rTextObject.Text.Remove(TextNowPosition, 1)
                            Else
                                'do nothin'
                            End If
                        ElseIf HexDataCharCount = 1 Then
                            'do nothing
                        End If
                        If deleteCount = 2 Then
                            deleteCount = 0
                        End If
                    Else
                        'do nothing for end of text.
                    End If
                    rTextObject.SelectionStart = TextNowPosition
                End If
            ' Unlike the multi-line version, this removes the character before the caret first and
            ' then steps left. On the second consecutive Back from offset 2 one more character
            ' before the new caret is removed; e.g. "AB CD " with caret 5 and deleteCount 1 ends
            ' as "AB  " with caret 3.
            Case System.Windows.Forms.Keys.Back
                If (rTextObject.Text <> "") And (TextNowPosition > 0) Then
                    rTextObject.Text = rTextObject.Text.Remove(TextNowPosition - 1, 1)
                    TextNowPosition = TextNowPosition - 1
                    If TextNowPosition <= 0 Then
                        ' Must be in front of the text
                        HexDataCharCount = 0
                        TextNowPosition = 0
                    End If
                    deleteCount += 1
                    If HexDataCharCount = 2 Then
                        If deleteCount = 2 Then
                            rTextObject.Text = rTextObject.Text.Remove(TextNowPosition - 1, 1)
                            TextNowPosition = TextNowPosition - 1
                        End If
                    End If
                    If deleteCount = 2 Then deleteCount = 0 'reset to 0
                    HexDataCharCount = TextNowPosition Mod 3
                    rTextObject.SelectionStart = TextNowPosition
                Else
                End If
            Case System.Windows.Forms.Keys.Insert
                blnInsertMode = Not blnInsertMode
            Case Else
                deleteCount = 0
        End Select
    End Sub
    ''' <summary>
    ''' Runs before the control inserts the typed character, so TextLength here does not include it.
    ''' Hex characters, upper or lower case, advance position and offset; anything else is marked
    ''' Handled, which stops the control from inserting it.
    ''' </summary>
    Public Sub HexDataChar_KeyPress(ByRef rTextObject As Object, ByRef e As System.Windows.Forms.KeyPressEventArgs, _
    ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, ByRef blnInsertMode As Boolean)
        If IsNumeric("&H" & e.KeyChar) Then
            HexDataCharCount += 1
            TextNowPosition += 1
            If HexDataCharCount >= 3 Then
                HexDataCharCount = 0
            End If
            ' On empty text no space is added, so the first digit starts the first cell. Typing at
            ' the end after "AB", a third digit wraps the offset to 0, a space is appended first
            ' and the digit lands after it, giving "AB C" with position 4 and offset 1.
            If rTextObject.Text <> "" Then
                If (TextNowPosition - 1 = rTextObject.TextLength) And (HexDataCharCount = 0) Then
                    rTextObject.AppendText(" ")
                    TextNowPosition += 1
                    HexDataCharCount += 1
                Else
                    'do nothing
                End If
            End If
            ' bKeyInMiddle is True when the digit was typed before the end of the text.
            If TextNowPosition = rTextObject.TextLength + 1 Then
                nKeyDown.bKeyInMiddle = False
            Else
                nKeyDown.bKeyInMiddle = True
            End If
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Adds single spaces while digits are typed inside the text in insert mode, keeping a newly
    ''' typed pair apart from its neighbours. intInsertNum counts the digits of the current pair, 1
    ''' then 2, and the two flags let each kind of space be added once per pair. It also records the
    ''' released hex key for the KeyDown handlers and, for PageUp and PageDown, takes the position
    ''' from the control.
    ''' </summary>
    Public Sub HexDataChar_KeyUp(ByRef rTextObject As Object, ByVal KeyCode As System.Windows.Forms.Keys, _
    ByVal KeyValue As Integer, ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, ByRef blnInsertMode As Boolean, _
    ByRef blnNeedInsertSpaceBehind As Boolean, ByRef blnNeedInsertSpaceBefore As Boolean, ByRef intInsertNum As Byte)
        KeyValue = KeyValue And Keys.KeyCode
        If IsNumeric("&H" & Chr(KeyValue)) Then
            ' Acts only when the caret is more than one character before the end; digits typed at
            ' the end are spaced by HexDataChar_KeyPress instead. The offset is stepped back by
            ' one, clamped at 0, reversing the one-step advance HexDataChar_KeyPress made.
            If TextNowPosition < rTextObject.TextLength - 1 Then
                intInsertNum += 1
                HexDataCharCount = HexDataCharCount - 1
                If HexDataCharCount = -1 Then
                    HexDataCharCount = 0
                End If
                ' Three cases, each inserting one space and stepping the caret past it: the first
                ' digit at offset 1 and the second digit at offset 0 put the space at the caret,
                ' after the digit; the first digit at offset 2 puts it one character earlier,
                ' before the digit. Each case turns its flag off so the same space is not added
                ' twice in one pair.
                If blnInsertMode = True And HexDataCharCount = 1 And blnNeedInsertSpaceBehind = True And intInsertNum = 1 Then
                    blnNeedInsertSpaceBehind = Not blnNeedInsertSpaceBehind
                    rTextObject.Text = rTextObject.Text.Insert(TextNowPosition, " ")
                    TextNowPosition = TextNowPosition + 1
                    rTextObject.SelectionStart = TextNowPosition
                ElseIf blnInsertMode = True And HexDataCharCount = 0 And blnNeedInsertSpaceBehind = True And intInsertNum = 2 Then
                    blnNeedInsertSpaceBehind = Not blnNeedInsertSpaceBehind
                    rTextObject.Text = rTextObject.Text.Insert(TextNowPosition, " ")
                    TextNowPosition = TextNowPosition + 1
                    rTextObject.SelectionStart = TextNowPosition
                ElseIf blnInsertMode = True And HexDataCharCount = 2 And blnNeedInsertSpaceBefore = True And intInsertNum = 1 Then
                    blnNeedInsertSpaceBefore = Not blnNeedInsertSpaceBefore
                    rTextObject.Text = rTextObject.Text.Insert(TextNowPosition - 1, " ")
                    TextNowPosition = TextNowPosition + 1
                    rTextObject.SelectionStart = TextNowPosition
                Else
                    'do nothing
                End If
            End If
        End If
        ' Once the pair's second digit is counted, both flags return to True and the counter to 0
        ' so the next pair starts fresh.
        If intInsertNum = 2 Then
            blnNeedInsertSpaceBehind = True
            blnNeedInsertSpaceBefore = True
            intInsertNum = 0
        End If
        If IsNumeric("&H" & Chr(KeyValue)) Then
            KeyUpKeyCode = KeyCode
        End If
        If KeyCode = Keys.PageUp Or KeyCode = Keys.PageDown Then
            TextNowPosition = rTextObject.SelectionStart
        End If
    End Sub
    ''' <summary>
    ''' Used after a paste: the whole text is re-laid into cells by HexData_CharScanToRight, then
    ''' the caret position and offset are read back from the control.
    ''' </summary>
    Public Sub HexData_CharPasteUp(ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, _
    ByRef blnInsertMode As Boolean, ByRef rTextObject As Object)
        HexData_CharScanToRight(rTextObject)
        TextNowPosition = rTextObject.SelectionStart
        HexDataCharCount = TextNowPosition Mod 3
    End Sub
    ''' <summary>
    ''' Re-lays rTextObject.Text into "XX " cells in place by sliding a three-character window from
    ''' the left, with ii as its 1-based start. iBits counts hex characters in the window; Mid past
    ''' the end returns an empty string and IsNumeric("&amp;H") is false, so missing characters
    ''' count as non-hex. TextLength is read again on every pass because each fix rewrites Text.
    ''' </summary>
    Public Sub HexData_CharScanToRight(ByRef rTextObject As Object)
        Dim ii As Integer
        Dim i As Integer
        Dim iBits As Integer
        ' Trace for "ABCDEF": window "ABC" gets a space, giving "AB CDEF"; "CDE" gives "AB CD EF";
        ' the last window "EF" at ii 7 ends exactly at the text's end, is left as is, and the scan
        ' exits.
        ii = 1
        While ii <= rTextObject.TextLength
            iBits = 0
            If ii = rTextObject.TextLength Then
                If IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Then
                    iBits = 1
                End If
            Else
                For i = ii To ii + 2
                    If IsNumeric("&H" & Mid(rTextObject.Text, i, 1)) Then
                        iBits = iBits + 1
                    End If
                Next
            End If
            ' Three digits: a space goes in after the second, at zero-based ii + 1. Two: the
            ' non-hex character among the first two is dropped, or a space is added when the third
            ' character is not one. One: padding around the lone digit is removed so it joins the
            ' next digits. None: the whole window is dropped.
            If iBits = 3 Then
                rTextObject.Text = rTextObject.Text.Insert(ii + 1, " ")
            ElseIf iBits = 2 Then
                If ii + 1 = rTextObject.TextLength Then
                Else
                    If Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                    ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                    ElseIf Not Mid(rTextObject.Text, ii + 2, 1) = " " Then
                        rTextObject.Text = rTextObject.Text.Insert(ii + 1, " ")
                    Else
                        'do nothing
                    End If
                End If
            ElseIf iBits = 1 Then
                If ii = rTextObject.TextLength Then
                ElseIf ii + 1 = rTextObject.TextLength Then
                    If IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                    ElseIf IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                    End If
                Else
                    If IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                    Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And _
                    Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii, 2)
                    ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                    IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And _
                    Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                        rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                    ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                    Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                        rTextObject.Text = rTextObject.Text.Remove(ii - 1, 2)
                    End If
                End If
            ElseIf iBits = 0 Then
                If ii = rTextObject.TextLength Then
                    rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                ElseIf ii + 1 = rTextObject.TextLength Then
                    rTextObject.Text = rTextObject.Text.Remove(ii - 1, 2)
                ElseIf ii + 2 = rTextObject.TextLength Then
                    rTextObject.Text = rTextObject.Text.Remove(ii - 1, 3)
                Else
                    rTextObject.Text = rTextObject.Text.Remove(ii - 1, 3)
                End If
            End If
            ' If the window is still not two digits and a space, a window within the last four
            ' characters gets the same fixes once more and the scan ends; elsewhere ii is moved
            ' back 3 so the step below rescans the same window.
            If Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Or _
            Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) Or _
            Not Mid(rTextObject.Text, ii + 2, 1) = " " Then
                If ii <= rTextObject.TextLength And ii >= rTextObject.TextLength - 3 Then
                    If iBits = 3 Then
                        rTextObject.Text = rTextObject.Text.Insert(ii + 1, " ")
                    ElseIf iBits = 2 Then
                        If ii + 1 = rTextObject.TextLength Then
                        Else
                            If Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                            ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                            ElseIf Not Mid(rTextObject.Text, ii + 2, 1) = " " Then
                                rTextObject.Text = rTextObject.Text.Insert(ii + 1, " ")
                            Else
                                'do nothing
                            End If
                        End If
                    ElseIf iBits = 1 Then
                        If ii = rTextObject.TextLength Then
                        ElseIf ii + 1 = rTextObject.TextLength Then
                            If IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                            ElseIf IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                            End If
                        Else
                            If IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                            Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And _
                            Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii, 2)
                            ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                            IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And _
                            Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                                rTextObject.Text = rTextObject.Text.Remove(ii, 1)
                            ElseIf Not IsNumeric("&H" & Mid(rTextObject.Text, ii, 1)) And _
                            Not IsNumeric("&H" & Mid(rTextObject.Text, ii + 1, 1)) And _
                            IsNumeric("&H" & Mid(rTextObject.Text, ii + 2, 1)) Then
                                rTextObject.Text = rTextObject.Text.Remove(ii - 1, 2)
                            End If
                        End If
                    ElseIf iBits = 0 Then
                        If ii = rTextObject.TextLength Then
                            rTextObject.Text = rTextObject.Text.Remove(ii - 1, 1)
                        ElseIf ii + 1 = rTextObject.TextLength Then
                            rTextObject.Text = rTextObject.Text.Remove(ii - 1, 2)
                        ElseIf ii + 2 = rTextObject.TextLength Then
                            rTextObject.Text = rTextObject.Text.Remove(ii - 1, 3)
                        Else
                            rTextObject.Text = rTextObject.Text.Remove(ii - 1, 3)
                        End If
                    End If
                    Exit While
                Else
                    ii = ii - 3
                End If
            End If
            ii = ii + 3
        End While
    End Sub
    ''' <summary>
    ''' Performs the same window scan as HexData_CharScanToRight on a plain string and writes the
    ''' result back through rText; the "+ 2 - 1" style indexes are the same zero-based offsets
    ''' written out, so a change to one routine's rules needs the same change in the other for their
    ''' output to stay equal.
    ''' </summary>
    Public Sub HexDataStr_CharScanToRight(ByRef rText As String)
        Dim ii As Integer
        Dim i As Integer
        Dim iBits As Integer
        ii = 1
        While ii <= rText.Length
            iBits = 0
            If ii = rText.Length Then
                If IsNumeric("&H" & Mid(rText, ii, 1)) Then
                    iBits = 1
                End If
            Else
                For i = ii To ii + 2
                    If IsNumeric("&H" & Mid(rText, i, 1)) Then
                        iBits = iBits + 1
                    End If
                Next
            End If
            If iBits = 3 Then
                rText = rText.Insert(ii + 2 - 1, " ")
            ElseIf iBits = 2 Then
                If ii + 1 = rText.Length Then
                Else
                    If Not IsNumeric("&H" & Mid(rText, ii, 1)) Then
                        rText = rText.Remove(ii - 1, 1)
                    ElseIf Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) Then
                        rText = rText.Remove(ii + 1 - 1, 1)
                    ElseIf Not Mid(rText, ii + 2, 1) = " " Then
                        rText = rText.Insert(ii + 2 - 1, " ")
                    Else
                        'do nothing
                    End If
                End If
            ElseIf iBits = 1 Then
                If ii = rText.Length Then
                ElseIf ii + 1 = rText.Length Then
                    If IsNumeric("&H" & Mid(rText, ii, 1)) Then
                        rText = rText.Remove(ii + 1 - 1, 1)
                    ElseIf IsNumeric("&H" & Mid(rText, ii + 1, 1)) Then
                        rText = rText.Remove(ii - 1, 1)
                    End If
                Else
                    If IsNumeric("&H" & Mid(rText, ii, 1)) And _
                    Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                    Not IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                        rText = rText.Remove(ii + 1 - 1, 2)
                    ElseIf Not IsNumeric("&H" & Mid(rText, ii, 1)) And _
                    IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                    Not IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                        rText = rText.Remove(ii - 1, 1)
                        rText = rText.Remove(ii + 1 - 1, 1)
                    ElseIf Not IsNumeric("&H" & Mid(rText, ii, 1)) And _
                    Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                    IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                        rText = rText.Remove(ii - 1, 2)
                    End If
                End If
            ElseIf iBits = 0 Then
                If ii = rText.Length Then
                    rText = rText.Remove(ii - 1, 1)
                ElseIf ii + 1 = rText.Length Then
                    rText = rText.Remove(ii - 1, 2)
                ElseIf ii + 2 = rText.Length Then
                    rText = rText.Remove(ii - 1, 3)
                Else
                    rText = rText.Remove(ii - 1, 3)
                End If
            End If
            If Not IsNumeric("&H" & Mid(rText, ii, 1)) Or _
            Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) Or _
            Not Mid(rText, ii + 2, 1) = " " Then
                If ii <= rText.Length And ii >= rText.Length - 3 Then
                    If iBits = 3 Then
                        rText = rText.Insert(ii + 2 - 1, " ")
                    ElseIf iBits = 2 Then
                        If ii + 1 = rText.Length Then
                        Else
                            If Not IsNumeric("&H" & Mid(rText, ii, 1)) Then
                                rText = rText.Remove(ii - 1, 1)
                            ElseIf Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) Then
                                rText = rText.Remove(ii + 1 - 1, 1)
                            ElseIf Not Mid(rText, ii + 2, 1) = " " Then
                                rText = rText.Insert(ii + 2 - 1, " ")
                            Else
                                'do nothing
                            End If
                        End If
                    ElseIf iBits = 1 Then
                        If ii = rText.Length Then
                        ElseIf ii + 1 = rText.Length Then
                            If IsNumeric("&H" & Mid(rText, ii, 1)) Then
                                rText = rText.Remove(ii + 1 - 1, 1)
                            ElseIf IsNumeric("&H" & Mid(rText, ii + 1, 1)) Then
                                rText = rText.Remove(ii - 1, 1)
                            End If
                        Else
                            If IsNumeric("&H" & Mid(rText, ii, 1)) And _
                            Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                            Not IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                                rText = rText.Remove(ii + 1 - 1, 2)
                            ElseIf Not IsNumeric("&H" & Mid(rText, ii, 1)) And _
                            IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                            Not IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                                rText = rText.Remove(ii - 1, 1)
                                rText = rText.Remove(ii + 1 - 1, 1)
                            ElseIf Not IsNumeric("&H" & Mid(rText, ii, 1)) And _
                            Not IsNumeric("&H" & Mid(rText, ii + 1, 1)) And _
                            IsNumeric("&H" & Mid(rText, ii + 2, 1)) Then
                                rText = rText.Remove(ii - 1, 2)
                            End If
                        End If
                    ElseIf iBits = 0 Then
                        If ii = rText.Length Then
                            rText = rText.Remove(ii - 1, 1)
                        ElseIf ii + 1 = rText.Length Then
                            rText = rText.Remove(ii - 1, 2)
                        ElseIf ii + 2 = rText.Length Then
                            rText = rText.Remove(ii - 1, 3)
                        Else
                            rText = rText.Remove(ii - 1, 3)
                        End If
                    End If
                    Exit While
                Else
                    ii = ii - 3
                End If
            End If
            ii = ii + 3
        End While
    End Sub
    ''' <summary>
    ''' Resyncs caret state after a mouse click by taking the control's selection start and deriving
    ''' the offset, e.g. position 7 gives 7 Mod 3 = 1.
    ''' </summary>
    Public Sub MousePositioned(ByRef TextNowPosition As Integer, ByRef HexDataCharCount As Integer, ByRef rTextObject As Object)
        TextNowPosition = rTextObject.SelectionStart
        HexDataCharCount = TextNowPosition Mod 3
    End Sub
    ''' <summary>
    ''' Combines the first two characters as high and low hex nibbles; e.g. "4A" gives 4 * 16 + 10 =
    ''' 74. A non-hex character makes CInt throw.
    ''' </summary>
    Private Function HexCodeStrToAChar(ByVal input As String) As Char
        HexCodeStrToAChar = Chr(CInt("&H" & Mid(input, 1, 1)) * 16 + CInt("&H" & Mid(input, 2, 1)))
    End Function
    ''' <summary>
    ''' Tests the first two characters together, then builds the byte as high nibble times 16 plus
    ''' low nibble; e.g. "7F " gives 127. Callers in this module pad a one-character group on the
    ''' left first, so "A" arrives as "0A" and gives 10.
    ''' </summary>
    Private Function HexCodeStrToByte(ByVal input As String, ByRef Result As Byte) As Boolean
        If IsNumeric("&H" & Mid(input, 1, 2)) Then
            Result = Val("&H" & Mid(input, 1, 1)) * 16 + Val("&H" & Mid(input, 2, 1))
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Maps a key code to its hex character, digit row and numeric keypad alike, plus "-" for the
    ''' keypad subtract key; every other code returns "Z". The parameter is a Byte, so a Keys value
    ''' above 255 fails when converted to it.
    ''' </summary>
    Public Function ChrN(ByVal KeyValue As Byte) As Char
        Select Case KeyValue
            Case Keys.D0, Keys.NumPad0 : Return "0"
            Case Keys.D1, Keys.NumPad1 : Return "1"
            Case Keys.D2, Keys.NumPad2 : Return "2"
            Case Keys.D3, Keys.NumPad3 : Return "3"
            Case Keys.D4, Keys.NumPad4 : Return "4"
            Case Keys.D5, Keys.NumPad5 : Return "5"
            Case Keys.D6, Keys.NumPad6 : Return "6"
            Case Keys.D7, Keys.NumPad7 : Return "7"
            Case Keys.D8, Keys.NumPad8 : Return "8"
            Case Keys.D9, Keys.NumPad9 : Return "9"
            Case Keys.A : Return "A"
            Case Keys.B : Return "B"
            Case Keys.C : Return "C"
            Case Keys.D : Return "D"
            Case Keys.E : Return "E"
            Case Keys.F : Return "F"
            Case Keys.Subtract : Return "-"
        End Select
        Return "Z"
    End Function
    ''' <summary>
    ''' Formats each byte as two upper-case hex digits followed by a space, so a non-empty result
    ''' ends with a space; e.g. {10, 255} gives "0A FF ". Nothing or an empty array gives an empty
    ''' string.
    ''' </summary>
    Public Function CBinA2BinShowStr(ByVal Buffer() As Byte) As String
        Dim astrBuffer As String
        Dim i As Integer
        CBinA2BinShowStr = ""
        If Not Buffer Is Nothing Then
            For i = 0 To Buffer.Length - 1
                astrBuffer = Hex(Buffer(i))
                astrBuffer = astrBuffer.PadLeft(2, "0")
                CBinA2BinShowStr = CBinA2BinShowStr & astrBuffer & " "
            Next
        End If
    End Function
    ''' <summary>
    ''' Shows the UTF-8 bytes of the string, so a character outside ASCII takes more than one group.
    ''' </summary>
    Public Function CStr2BinShowStr(ByVal strInput As String) As String
        CStr2BinShowStr = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(strInput))
    End Function
    ''' <summary>
    ''' Reads one byte from each three-character group; a group whose first two characters are not
    ''' hex is skipped without error, so the result can be shorter than the group count. A last
    ''' group of one digit is padded to two, e.g. "0A FF 1" gives {10, 255, 1}. An empty string, or
    ''' one with no valid group, returns Nothing rather than an empty array.
    ''' </summary>
    Public Function CBinShowStr2BinA(ByRef strB As String) As Byte()
        Dim i As Integer
        Dim i2 As Integer
        Dim astrByte As String
        Dim abBuffer() As Byte
        abBuffer = Nothing
        Dim abyte As Byte
        i2 = 0
        For i = 1 To strB.Length Step 3
            astrByte = Mid(strB, i, 3).PadLeft(2, "0")
            If HexCodeStrToByte(astrByte, abyte) Then
                ReDim Preserve abBuffer(i2)
                abBuffer(i2) = abyte
                i2 += 1
            End If
        Next
        Return abBuffer
    End Function
    Public Function CStr2UBinA(ByRef strInput As String) As Byte()
        CStr2UBinA = System.Text.Encoding.UTF8.GetBytes(strInput)
    End Function
    ''' <summary>
    ''' Encodes with code page 950, the page CBinA2TStr decodes with, so the two form a round trip
    ''' for characters that page holds; other characters are replaced by the encoder's fallback.
    ''' </summary>
    Public Function CStr2TBinA(ByRef strInput As String) As Byte()
        CStr2TBinA = System.Text.Encoding.GetEncoding(950).GetBytes(strInput)
    End Function
    ''' <summary>
    ''' Encodes with code page 936, the page CBinA2SStr decodes with.
    ''' </summary>
    Public Function CStr2SBinA(ByRef strInput As String) As Byte()
        CStr2SBinA = System.Text.Encoding.GetEncoding(936).GetBytes(strInput)
    End Function
    ''' <summary>
    ''' Encoding.ASCII turns every character above 127 into "?", so the result never holds a byte
    ''' above 127; MakeACtrlVMem tests these bytes with isASCII.
    ''' </summary>
    Public Function CStr2ABinA(ByRef strInput As String) As Byte()
        CStr2ABinA = Encoding.ASCII.GetBytes(strInput)
    End Function
    Public Function CUBin2Str(ByRef bBuffer() As Byte) As String
        CUBin2Str = System.Text.Encoding.UTF8.GetString(bBuffer)
    End Function
    ''' <summary>
    ''' Keeps the byte buffer bData in step with the text when one character is typed at zero-based
    ''' iPosition, one byte per character from Asc. Nothing starts a one-byte buffer; a position
    ''' equal to TextLength appends whatever the insert flag; elsewhere insert mode shifts the bytes
    ''' from iPosition right by one before storing, and overwrite mode replaces the byte at
    ''' iPosition, which must be inside the buffer. E.g. {1, 2, 3} with "A" inserted at 1 gives {1,
    ''' 65, 2, 3}. blnASCIIMemEstablish ends True on every path.
    ''' </summary>
    Public Sub MakeOneAMem(ByRef rtxObject As Object, ByVal chA As Char, ByVal iPosition As Integer, ByRef blnASCIIInsert As Boolean, ByRef bData() As Byte, ByRef blnASCIIMemEstablish As Boolean)
        Dim iTemp As Integer
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        If bData Is Nothing Then
            ReDim bData(0)
            bData(0) = Asc(chA)
        Else
            ' The end is found by comparing TextLength with iPosition, so the branches line up
            ' only while buffer and text have matching lengths and positions.
            If rtxObject.TextLength = iPosition Then
                'At the End
                If blnASCIIInsert Then
                    iTemp = bData.Length + 1
                    ReDim Preserve bData(iTemp - 1)
                    bData(iTemp - 1) = Asc(chA)
                Else
                    ReDim Preserve bData(bData.Length)
                    bData(bData.Length - 1) = Asc(chA)
                End If
            Else
                'Not at the End
                If iPosition = 0 Then
                    'At the Beginning
                    If blnASCIIInsert Then
                        ReDim Preserve bData(bData.Length)
                        For iTemp1 = bData.Length - 1 To 1 Step -1
                            bData(iTemp1) = bData(iTemp1 - 1)
                        Next
                        bData(iPosition) = Asc(chA)
                    Else
                        bData(iPosition) = Asc(chA)
                    End If
                Else
                    'Not at the Beginning
                    If blnASCIIInsert Then
                        ReDim Preserve bData(bData.Length)
                        For iTemp2 = bData.Length - 1 To iPosition + 1 Step -1
                            If iTemp2 <> 0 Then
                                bData(iTemp2) = bData(iTemp2 - 1)
                            Else
                                'No Way Out!!
                            End If
                        Next
                        bData(iPosition) = Asc(chA)
                    Else
                        bData(iPosition) = Asc(chA)
                    End If
                End If
            End If
        End If
        blnASCIIMemEstablish = True
    End Sub
    ''' <summary>
    ''' Merges the clipboard text into bData at iPosition after choosing an encoding: code page 950
    ''' bytes if isTraditional accepts them, else code page 936 bytes if isSimplified does, else
    ''' ASCII bytes if isASCII does, else UTF-8. Each test runs on the bytes of the encoding it
    ''' would pick. With no text on the clipboard every array is empty: isTraditional and
    ''' isSimplified give False, isASCII gives True, and an empty array is merged.
    ''' </summary>
    Public Sub MakeACtrlVMem(ByRef rtxObject As Object, ByVal iPosition As Integer, ByRef blnASCIIInsert As Boolean, ByRef bData() As Byte, ByRef blnASCIIMemEstablish As Boolean)
        Dim abDeterminator() As Byte
        Dim bDataRevise() As Byte
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        Dim iTemp3 As Integer
        Dim iTemp4 As Integer
        Dim itempstr As String
        itempstr = My.Computer.Clipboard.GetText
        abDeterminator = CStr2TBinA(itempstr)
        If isTraditional(abDeterminator) Then
            bDataRevise = CStr2TBinA(itempstr)
        Else
            abDeterminator = CStr2SBinA(itempstr)
            If isSimplified(abDeterminator) Then
                bDataRevise = CStr2SBinA(itempstr)
            Else
                ' Encoding.ASCII maps non-ASCII characters to "?", so this test fails only on
                ' control characters below 32; clipboard text containing a tab or line break
                ' therefore falls through to UTF-8.
                abDeterminator = CStr2ABinA(itempstr)
                If isASCII(abDeterminator) Then
                    bDataRevise = CStr2ABinA(itempstr)
                    blnASCIIMemEstablish = True
                Else
                    bDataRevise = CStr2UBinA(itempstr)
                End If
            End If
        End If
        ' A Nothing buffer takes the new array itself rather than a copy.
        If bData Is Nothing Then
            bData = bDataRevise
        Else
            ' At the end the buffer grows by the pasted length and the new bytes are copied after
            ' the old ones; e.g. {1, 2} plus {3, 4} gives {1, 2, 3, 4}.
            If rtxObject.TextLength = iPosition Then
                'At the End
                iTemp1 = bData.Length + bDataRevise.Length

                ReDim Preserve bData(iTemp1 - 1)
                iTemp2 = 0
                For iTemp3 = iTemp1 - bDataRevise.Length To iTemp1 - 1
                    bData(iTemp3) = bDataRevise(iTemp2)
                    iTemp2 += 1
                Next
            Else
                'Not at the End
                If iPosition = 0 Then
                    'At the Beginning
                    If blnASCIIInsert Then
                        iTemp1 = bData.Length + bDataRevise.Length
                        ReDim Preserve bData(iTemp1 - 1)
                        For iTemp2 = bData.Length - 1 To bDataRevise.Length Step -1
                            bData(iTemp2) = bData(iTemp2 - bDataRevise.Length)
                        Next
                    Else
                        'Do nothing till refined
                    End If
                    iTemp2 = 0
                    For iTemp3 = iPosition To bDataRevise.Length - 1
                        bData(iTemp3) = bDataRevise(iTemp2)
                        iTemp2 += 1
                    Next
                Else
                    'Not at the Beginning
                    If blnASCIIInsert Then
                        iTemp2 = bData.Length + bDataRevise.Length + 1
                        ReDim Preserve bData(iTemp2 - 1)
                        For iTemp3 = bData.Length - 1 To iPosition - 1 Step -1
                            If iTemp3 <> 0 Then
                                bData(iTemp3) = bData(iTemp3 - 1)
                            Else
                                'No Way Out!!
                            End If
                        Next
                    Else
                        'Do nothing till refined                            
                    End If
                    iTemp4 = 0
                    For iTemp1 = iPosition To bDataRevise.Length - 1
                        bData(iTemp1) = bDataRevise(iTemp4)
                        iTemp4 += 1
                    Next
                End If
            End If
        End If
        blnASCIIMemEstablish = True
    End Sub
    ''' <summary>
    ''' Replaces bData with a new array of code page 950 bytes; the previous contents are dropped,
    ''' not merged.
    ''' </summary>
    Public Sub MakeTMem(ByVal astrInput As String, ByRef bData() As Byte)
        bData = System.Text.Encoding.GetEncoding(950).GetBytes(astrInput)
    End Sub
    ''' <summary>
    ''' iUniversal is passed to Encoding.GetEncoding as a code page number; an unsupported number
    ''' throws before bData is touched.
    ''' </summary>
    Public Sub MakeVMem(ByVal strInput As String, ByRef bData() As Byte, ByVal iUniversal As Integer)
        bData = System.Text.Encoding.GetEncoding(iUniversal).GetBytes(strInput)
    End Sub
    Public Sub MakeSMem(ByVal astrInput As String, ByRef bData() As Byte)
        bData = System.Text.Encoding.GetEncoding(936).GetBytes(astrInput)
    End Sub
    Public Sub MakeUMem(ByRef ustrInput As String, ByRef bData() As Byte)
        bData = System.Text.Encoding.UTF8.GetBytes(ustrInput)
    End Sub
    ''' <summary>
    ''' Appends BinA to bData, treating a Nothing bData as empty; e.g. {1, 2} and {3} give {1, 2,
    ''' 3}. BinA must not be Nothing, and when both are empty bData becomes a zero-length array
    ''' rather than Nothing.
    ''' </summary>
    Public Sub BinAMakeMemAppend(ByRef BinA() As Byte, ByRef bData() As Byte)
        Dim itemp1 As Integer
        Dim itemp2 As Integer
        Dim itemp3 As Integer
        Dim itemp4 As Integer
        If bData Is Nothing Then
            itemp1 = BinA.Length
            itemp2 = 0
        Else
            itemp1 = bData.Length + BinA.Length
            itemp2 = bData.Length
        End If
        ReDim Preserve bData(itemp1 - 1)
        itemp4 = 0
        For itemp3 = itemp2 To itemp1 - 1
            bData(itemp3) = BinA(itemp4)
            itemp4 += 1
        Next
    End Sub
    ''' <summary>
    ''' Builds one byte per three-character group after trimming; the size rounds up, e.g. "0A FF 1"
    ''' has length 7, giving 7 \ 3 = 2 plus 1 for the remainder, so 3 bytes {10, 255, 1}. Val stops
    ''' at the first character it cannot read, so a malformed group yields a smaller value or 0
    ''' instead of an error. An empty string after trimming gives a zero-length array.
    ''' </summary>
    Public Sub BinShowStrMakeMem(ByRef bsstrInput As String, ByRef bData() As Byte) 'bsstrintput by reference to trim the space
        Dim itemp1 As Integer
        Dim itemp2 As Integer
        Dim itemp3 As Integer
        bsstrInput = bsstrInput.Trim()
        itemp1 = bsstrInput.Length \ 3
        itemp2 = bsstrInput.Length Mod 3
        If itemp2 <> 0 Then
            itemp1 = itemp1 + 1
        End If
        ReDim bData(itemp1 - 1)
        itemp3 = 0
        For itemp1 = 1 To bsstrInput.Length Step 3
            ' A group starting on the last character reads only that one character, so "0A 1"
            ' gives {10, 1}.
            If bsstrInput.Length - itemp1 = 0 Then
                bData(itemp3) = Val("&H" & Mid(bsstrInput, itemp1, 1))
            Else
                bData(itemp3) = Val("&H" & Mid(bsstrInput, itemp1, 2))
            End If
            itemp3 = itemp3 + 1
        Next
    End Sub
    ''' <summary>
    ''' Arrays are reference types, so bData and BinA end up naming the same array and a later write
    ''' through either shows in both.
    ''' </summary>
    Public Sub BinAMakeMem(ByRef BinA() As Byte, ByRef bData() As Byte)
        bData = BinA
    End Sub
    ''' <summary>
    ''' Appends the bytes of each character using Asc, which gives the character's code in the
    ''' current default code page: a code above 255 adds its high byte then its low byte, e.g.
    ''' &amp;H1234 adds &amp;H12 and &amp;H34, while a smaller code adds just that byte. bData must
    ''' already exist, and the buffer is regrown once per byte.
    ''' </summary>
    Public Sub MakeTMemAppend(ByRef astrInput As String, ByRef bData() As Byte)
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        Dim iTemp3 As Integer
        Dim iChineseGB2312 As Integer
        Dim bByte As Byte
        iTemp2 = 0
        iTemp3 = bData.Length
        For iTemp1 = 1 To astrInput.Length
            iChineseGB2312 = Asc(Mid(astrInput, iTemp1, 1))
            bByte = (iChineseGB2312 And &HFF00) \ &H100
            If bByte = 0 Then
            Else
                ReDim Preserve bData(iTemp3 + iTemp2)
                bData(iTemp3 + iTemp2) = bByte
                iTemp2 += 1
            End If
            ReDim Preserve bData(iTemp3 + iTemp2)
            bData(iTemp3 + iTemp2) = iChineseGB2312 And &HFF
            iTemp2 += 1
        Next
    End Sub
    ''' <summary>
    ''' Encodes with code page 936 and copies the bytes after the existing ones; bData must not be
    ''' Nothing because its length is read first.
    ''' </summary>
    Public Sub MakeSMemAppend(ByRef astrInput As String, ByRef bData() As Byte)
        Dim aBinATemp() As Byte
        aBinATemp = System.Text.Encoding.GetEncoding(936).GetBytes(astrInput)
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        Dim iTemp3 As Integer
        iTemp3 = bData.Length + aBinATemp.Length
        ReDim Preserve bData(iTemp3 - 1)
        iTemp2 = 0
        For iTemp1 = iTemp3 - aBinATemp.Length To iTemp3 - 1
            bData(iTemp1) = aBinATemp(iTemp2)
            iTemp2 += 1
        Next
    End Sub
    ''' <summary>
    ''' Same append with a caller-chosen code page; e.g. bData {1} and a string that encodes to {65,
    ''' 66} give {1, 65, 66}.
    ''' </summary>
    Public Sub MakeVMemAppend(ByRef astrInput As String, ByRef bData() As Byte, ByVal iUniversal As Integer)
        Dim aBinATemp() As Byte
        aBinATemp = System.Text.Encoding.GetEncoding(iUniversal).GetBytes(astrInput)
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        Dim iTemp3 As Integer
        iTemp3 = bData.Length + aBinATemp.Length
        ReDim Preserve bData(iTemp3 - 1)
        iTemp2 = 0
        For iTemp1 = iTemp3 - aBinATemp.Length To iTemp3 - 1
            bData(iTemp1) = aBinATemp(iTemp2)
            iTemp2 += 1
        Next
    End Sub
    ''' <summary>
    ''' Decodes with code page 950; bytes the page cannot map become the decoder's replacement
    ''' character.
    ''' </summary>
    Public Function CBinA2TStr(ByRef Buffer() As Byte) As String
        CBinA2TStr = System.Text.Encoding.GetEncoding(950).GetString(Buffer)
    End Function
    Public Function CBinA2SStr(ByVal Buffer() As Byte) As String
        CBinA2SStr = System.Text.Encoding.GetEncoding(936).GetString(Buffer)
    End Function
    ''' <summary>
    ''' True when each three-character group starts with two hex characters, after a one-character
    ''' last group is padded to two; the third character of a group is not checked, so "0AXFF"
    ''' passes as well as "0A FF". An empty string gives True because the loop never runs.
    ''' </summary>
    Public Function isBinShowStr(ByRef strSource As String) As Boolean
        Dim iTemp1 As Integer
        Dim iTemp2 As Integer
        Dim astrByteStr As String
        Dim abyte As Byte
        Dim abBuffer() As Byte
        iTemp2 = 0
        For iTemp1 = 1 To strSource.Length Step 3
            astrByteStr = Mid(strSource, iTemp1, 3).PadLeft(2, "0")
            If HexCodeStrToByte(astrByteStr, abyte) Then
                ReDim Preserve abBuffer(iTemp2)
                abBuffer(iTemp2) = abyte
                iTemp2 += 1
            Else
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Only bytes below 32 fail. Bytes above 127 pass, and an empty array, or Nothing for text
    ''' with no hex in it, gives True.
    ''' </summary>
    Public Function isASCII(ByRef bData() As Byte) As Boolean
        Dim iTemp1 As Integer
        If bData Is Nothing Then Return True
        For iTemp1 = 0 To bData.Length - 1
            If bData(iTemp1) < 32 Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Decides from the first bytes: a byte above 127 that is not last starts a pair, and the
    ''' result is True when it is in &amp;H81-&amp;HFE and the next byte is in &amp;H40-&amp;H7E or
    ''' &amp;HA1-&amp;HFE; a failing pair moves on to the next byte. The first byte of 127 or below,
    ''' or a high byte in last place, returns False at once. So a leading "A" gives False, and an
    ''' empty array gives False because the function value defaults to False.
    ''' </summary>
    Public Function isTraditional(ByRef bData() As Byte) As Boolean
        Dim iTemp1 As Integer
        For iTemp1 = 0 To bData.Length - 1
            If bData(iTemp1) > 127 And iTemp1 + 1 <= bData.Length - 1 Then
                If ((bData(iTemp1) >= &H81 And bData(iTemp1) <= &H8D) Or _
                (bData(iTemp1) >= &H8E And bData(iTemp1) <= &HA0) Or _
                (bData(iTemp1) >= &HA1 And bData(iTemp1) <= &HFE)) And _
                ((bData(iTemp1 + 1) >= &HA1 And bData(iTemp1 + 1) <= &HFE) Or _
                (bData(iTemp1 + 1) >= &H40 And bData(iTemp1 + 1) <= &H7E)) Then
                    isTraditional = True
                    Exit Function
                End If
            Else
                isTraditional = False
                Exit Function 'exit once find out
            End If
        Next
    End Function
    ''' <summary>
    ''' Same early decision as isTraditional with no test on the following byte: True as soon as a
    ''' byte from &amp;H81 to &amp;HFE is found with another byte after it, False at the first byte
    ''' of 127 or below or a high byte in last place. &amp;H80 and &amp;HFF fail the range test and
    ''' the scan moves on.
    ''' </summary>
    Public Function isSimplified(ByRef bData() As Byte) As Boolean
        Dim iTemp1 As Integer
        For iTemp1 = 0 To bData.Length - 1
            If bData(iTemp1) > 127 And iTemp1 + 1 <= bData.Length - 1 Then
                If (bData(iTemp1) >= &HA1 And bData(iTemp1) <= &HFE) Or _
                (bData(iTemp1) >= &H8E And bData(iTemp1) <= &HA0) Or _
                (bData(iTemp1) >= &H81 And bData(iTemp1) <= &H8D) Then
                    isSimplified = True
                    Exit Function
                End If
            Else
                isSimplified = False
                Exit Function 'exit once find out
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns False for Nothing or when no character passes the byte test.
    ''' </summary>
    Public Function isStrTraditional(ByRef strInput As String) As Boolean
        Dim itemp1 As Integer
        If Not strInput Is Nothing Then
            Dim bHighByte As Byte
            Dim bLowByte As Byte
            For itemp1 = 1 To strInput.Length
                Dim charA As Char = Mid(strInput, itemp1, 1)
                bHighByte = CByte(AscW(charA) And &HFF)
                bLowByte = CByte(AscW(charA) And &HFF)
                If ((bHighByte >= &H81 And bHighByte <= &H8D) Or _
                (bHighByte >= &H8E And bHighByte <= &HA0) Or _
                (bHighByte >= &HA1 And bHighByte <= &HFE)) And _
                ((bLowByte >= &HA1 And bLowByte <= &HFE) Or _
                (bLowByte >= &H40 And bLowByte <= &H7E)) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    Public Function isStrSimplified(ByRef strInput As String) As Boolean
        Dim itemp1 As Integer
        If Not strInput Is Nothing Then
            Dim bHighByte As Byte
            Dim bLowByte As Byte
            For itemp1 = 1 To strInput.Length
                Dim charA As Char = Mid(strInput, itemp1, 1)
                bHighByte = CByte(AscW(charA) And &HFF)
                bLowByte = CByte(AscW(charA) And &HFF)
                If (bHighByte >= &HA1 And bHighByte <= &HFE) Or _
                (bHighByte >= &H8E And bHighByte <= &HA0) Or _
                (bHighByte >= &H81 And bHighByte <= &H8D) Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' A character whose Asc code is above 127 fails; an empty string gives True, and Nothing
    ''' throws when Length is read.
    ''' </summary>
    Public Function isStrASCII(ByRef strInput As String) As Boolean
        Dim itemp1 As Integer
        For itemp1 = 1 To strInput.Length
            Dim charA As Char = Mid(strInput, itemp1, 1)
            'no reason to know the high value of the low byte
            If Asc(charA) > 127 Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Looks for RTF hex escapes written as \'hh\'hh: at each backslash followed by an apostrophe
    ''' it reads the two hex digits after it as the high byte and the two digits six characters on,
    ''' after the next escape, as the low byte. If the low pair cannot be converted, for example at
    ''' the end of the text, the scan moves on. E.g. \'a4\'40 gives &amp;HA4 and &amp;H40 and
    ''' returns True.
    ''' </summary>
    Public Function isRtfTraditional(ByRef strInput As String) As Boolean
        Dim itemp1 As Integer
        Dim charA As Char
        Dim bHighByte As Byte
        Dim bLowByte As Byte
        For itemp1 = 1 To strInput.Length
            charA = Mid(strInput, itemp1, 1)
            If charA = "\" Then
                If Not Mid(strInput, itemp1 + 1, 1) = "'" Then
                    Continue For 'outside of 3-char
                Else
                    'pass the first check
                End If
            Else
                Continue For 'outside of 3-char
            End If
            bHighByte = CByte("&H" & Mid(strInput, itemp1 + 2, 2))
            Try
                bLowByte = CByte("&H" & Mid(strInput, itemp1 + 6, 2))
            Catch ex As Exception
                Continue For 'outside of 3-char
            End Try
            If ((bHighByte >= &H81 And bHighByte <= &H8D) Or _
            (bHighByte >= &H8E And bHighByte <= &HA0) Or _
            (bHighByte >= &HA1 And bHighByte <= &HFE)) And _
            ((bLowByte >= &HA1 And bLowByte <= &HFE) Or _
            (bLowByte >= &H40 And bLowByte <= &H7E)) Then
                Return True
            End If
            ' Adding 3 here plus the loop's own step of 1 lands the index on the second escape of
            ' the pair just tested.
            itemp1 += 3
        Next
        Return False
    End Function
    ''' <summary>
    ''' Same escape walk as isRtfTraditional, but only the high byte's range decides; the low pair
    ''' still has to convert for the test to run.
    ''' </summary>
    Public Function isRtfSimplified(ByRef strInput As String) As Boolean
        Dim itemp1 As Integer
        Dim charA As Char
        Dim bHighByte As Byte
        Dim bLowByte As Byte
        For itemp1 = 1 To strInput.Length
            charA = Mid(strInput, itemp1, 1)
            If charA = "\" Then
                If Not Mid(strInput, itemp1 + 1, 1) = "'" Then
                    Continue For 'outside of 3-char
                Else
                    'pass the first check
                End If
            Else
                Continue For 'outside of 3-char
            End If
            bHighByte = CByte("&H" & Mid(strInput, itemp1 + 2, 2))
            Try
                bLowByte = CByte("&H" & Mid(strInput, itemp1 + 6, 2))
            Catch ex As Exception
                Continue For 'outside of 3-char
            End Try
            If (bHighByte >= &HA1 And bHighByte <= &HFE) Or _
            (bHighByte >= &H8E And bHighByte <= &HA0) Or _
            (bHighByte >= &H81 And bHighByte <= &H8D) Then
                Return True
            End If
            itemp1 += 3
        Next
        Return False
    End Function
    ''' <summary>
    ''' Rewrites RTF so each \'hh\'hh escape pair after the first \lang becomes "[hh][hh]"; e.g.
    ''' \'a4\'40 becomes [a4][40]. Text up to and including the backslash of \lang is copied first,
    ''' and every other character passes through as the low byte of its Asc code. Without \lang
    ''' InStr returns 0, the prefix is empty and the whole string is scanned.
    ''' </summary>
    Public Function CRtf2RtfAStr(ByVal rtfInput As String) As String
        Dim bBuffer() As Byte
        Dim itemp1 As Integer
        Dim itemp2 As Integer
        Dim astrInput As String
        Dim itemp3 As Integer
        Dim itemp5 As Integer
        CRtf2RtfAStr = ""
        itemp1 = InStr(rtfInput, "\lang")
        ReDim Preserve bBuffer(itemp1 - 1)
        For itemp2 = 0 To itemp1 - 1
            bBuffer(itemp2) = Asc(Mid(rtfInput, itemp2 + 1, 1))
        Next
        itemp3 = 0
        For itemp1 = itemp2 To rtfInput.Length - 1
            astrInput = Mid(rtfInput, itemp1 + 1, 2)
            If Not astrInput = "\'" Then
                'convert Chinese to Rtf format
                Dim charBuffer As Char
                charBuffer = Mid(rtfInput, itemp1 + 1, 1)
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc(charBuffer) And &HFF
                itemp2 += 1
            Else
                'transfer the Ascii from bBuffer to CRtf2RtfAStr
                For itemp5 = itemp3 To bBuffer.Length - 1
                    CRtf2RtfAStr = CRtf2RtfAStr & Chr(bBuffer(itemp5))
                Next
                itemp3 = itemp5
                'Add the Chinese into CRtf2RtfAStr
                CRtf2RtfAStr = CRtf2RtfAStr & "[" & Mid(rtfInput, itemp1 + 3, 2) & "]"
                CRtf2RtfAStr = CRtf2RtfAStr & "[" & Mid(rtfInput, itemp1 + 7, 2) & "]"
                itemp2 += 8
                itemp1 += 7
                itemp5 += 8
                itemp3 = itemp5
            End If
        Next
        'transfer the rest Ascii 
        For itemp5 = itemp3 To bBuffer.Length - 1
            CRtf2RtfAStr = CRtf2RtfAStr & Chr(bBuffer(itemp5))
        Next
    End Function
    ''' <summary>
    ''' Reverses CRtf2RtfAStr after the first \lang: any "[" with a "]" three characters later
    ''' becomes \' followed by the two characters between, so [a4][40] turns back into \'a4\'40.
    ''' Other characters are stored through Asc into a byte buffer and rebuilt with Chr; the prefix
    ''' up to \lang is copied the same way.
    ''' </summary>
    Public Function CExRtf2RtfStr(ByVal rtfInput As String) As String
        Dim bBuffer() As Byte
        Dim itemp1 As Integer
        Dim itemp2 As Integer
        CExRtf2RtfStr = ""
        itemp1 = InStr(rtfInput, "\lang")
        ReDim Preserve bBuffer(itemp1 - 1)
        For itemp2 = 0 To itemp1 - 1
            bBuffer(itemp2) = Asc(Mid(rtfInput, itemp2 + 1, 1))
        Next
        For itemp1 = itemp2 To rtfInput.Length - 1
            Dim charA As Char
            charA = Mid(rtfInput, itemp1 + 1, 1)
            If charA = "[" And Mid(rtfInput, itemp1 + 4, 1) = "]" Then
                'transfer "[BE] [77]" to "\'BE\'77"
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc("\")
                itemp2 += 1
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc("'")
                itemp2 += 1
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc(Mid(rtfInput, itemp1 + 2, 1))
                itemp2 += 1
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc(Mid(rtfInput, itemp1 + 3, 1))
                itemp2 += 1
                itemp1 += 3
            Else
                ReDim Preserve bBuffer(itemp2)
                bBuffer(itemp2) = Asc(charA)
                itemp2 += 1
            End If
        Next
        'transfer the rest Ascii 
        For itemp1 = 0 To bBuffer.Length - 1
            CExRtf2RtfStr = CExRtf2RtfStr & Chr(bBuffer(itemp1))
        Next
    End Function
    ''' <summary>
    ''' Converts Chinese characters stored as RTF \'hh\'hh escape pairs with StrConv, using
    ''' iVbStrConv as a VbStrConv value; &amp;H100 and &amp;H200 are VbStrConv.SimplifiedChinese and
    ''' VbStrConv.TraditionalChinese and also retag \lang. Text up to and including the backslash of
    ''' the first \lang is copied unchanged.
    ''' </summary>
    Public Function StrConvRtf(ByVal RtfInput As String, ByVal iVbStrConv As Integer) As String
        Dim bHighByte As Byte
        Dim bLowByte As Byte
        Dim itemp1 As Integer
        Dim i As Integer
        Dim strAppending As String
        Dim strTrace2 As String
        StrConvRtf = ""
        strAppending = ""
        strTrace2 = ""
        If iVbStrConv = &H100 Then
            '-- Chinese T to S
            RtfInput = Replace(RtfInput, "\lang1028", "\lang2052")
        ElseIf iVbStrConv = &H200 Then
            '-- Chinese S to T
            RtfInput = Replace(RtfInput, "\lang2052", "\lang1028")
        End If
        itemp1 = InStr(RtfInput, "\lang")
        For i = 0 To itemp1 - 1
            StrConvRtf = StrConvRtf & Mid(RtfInput, i + 1, 1)
        Next
        For itemp1 = i To RtfInput.Length - 1
            strTrace2 = Mid(RtfInput, itemp1 + 1, 2)
            ' Each escape pair is joined into one character with Chr(high * 256 + low) and held in
            ' strAppending, and itemp1 jumps past the eight-character pair; the run is converted
            ' only when a plain character follows.
            If strTrace2 = "\'" Then
                bHighByte = CByte("&H" & Mid(RtfInput, itemp1 + 3, 2))
                If Mid(RtfInput, itemp1 + 5, 2) = "\'" Then
                    bLowByte = CByte("&H" & Mid(RtfInput, itemp1 + 7, 2))
                    strAppending = strAppending & Chr(bHighByte * 256 + bLowByte)
                    itemp1 += 7
                End If
            Else
                'conversion
                If strAppending.Length Then
                    strAppending = StrConv(strAppending, iVbStrConv, 1028)
                    For i = 1 To strAppending.Length
                        Dim charShow As Char
                        charShow = Mid(strAppending, i, 1)
                        If CByte((Asc(charShow) And &HF000) / 16 ^ 3) >= 10 Then
                            StrConvRtf = StrConvRtf & "\'" & Chr(CByte((Asc(charShow) And &HF000) / 16 ^ 3) + Asc("a") - 10)
                        Else
                            StrConvRtf = StrConvRtf & "\'" & Chr(CByte((Asc(charShow) And &HF000) / 16 ^ 3) + Asc("0"))
                        End If

                        If CByte((Asc(charShow) And &HF00) / &H100 And &HF) >= 10 Then
                            StrConvRtf = StrConvRtf & Chr((CByte((Asc(charShow) And &HF00) / &H100) And &HF) + Asc("a") - 10)
                        Else
                            StrConvRtf = StrConvRtf & Chr((CByte((Asc(charShow) And &HF00) / &H100) And &HF) + Asc("0"))
                        End If
                        If CByte((Asc(charShow) And &HF0) / &H10) >= 10 Then
                            StrConvRtf = StrConvRtf & "\'" & Chr(CByte((Asc(charShow) And &HF0) / &H10) + Asc("a") - 10)
                        Else
                            StrConvRtf = StrConvRtf & "\'" & Chr(CByte((Asc(charShow) And &HF0) / &H10) + Asc("0"))
                        End If
                        If ((Asc(charShow) And &HF)) >= 10 Then
                            StrConvRtf = StrConvRtf & Chr((Asc(charShow) And &HF) + Asc("a") - 10)
                        Else
                            StrConvRtf = StrConvRtf & Chr((Asc(charShow) And &HF) + Asc("0"))
                        End If
                    Next
                    strAppending = ""
                End If
                StrConvRtf = StrConvRtf & Mid(RtfInput, itemp1 + 1, 1)
            End If
        Next
    End Function
    ''' <summary>
    ''' Decodes with code page 437; CAStr2BinA below encodes with the same page, so the two are used
    ''' as a pair.
    ''' </summary>
    Public Function CBinA2AStr(ByRef bData() As Byte) As String
        CBinA2AStr = System.Text.Encoding.GetEncoding(437).GetString(bData)
    End Function
    Public Function CAStr2BinA(ByRef AStr As String) As Byte()
        CAStr2BinA = System.Text.Encoding.GetEncoding(437).GetBytes(AStr)
    End Function
    ''' <summary>
    ''' Inserts missing spaces and leading zeros in roInput.Text, counting the hex digits of a run
    ''' in iscounter: after a second digit, a following digit gets a space put before it and a
    ''' following run of spaces is cut to one; a single digit followed by a non-hex character gets a
    ''' "0" put before it. The For limit is fixed at the starting length, as VB evaluates it once.
    ''' E.g. "ABCD" becomes "AB CD", "A B" becomes "0A 0B" and "AB   CD" becomes "AB CD".
    ''' </summary>
    Public Sub ScanBinFormatRight(ByRef roInput As Object)
        'checking & adding space
        Dim itempStr1 As Integer
        Dim itempStr2 As Integer
        Dim itemp2 As Integer
        Dim iscounter As Byte
        Dim bisucceed As Boolean = True
        iscounter = 0
        If Not roInput.Text = "" Then
            For itempStr1 = 0 To roInput.Text.Length
                If IsNumeric("&H" & Mid(roInput.Text, itempStr1 + 1, 1)) Then
                    iscounter += 1
                    If iscounter = 2 Or itempStr1 = roInput.Text.Length Then
                        If iscounter = 2 Then
                            If itempStr1 < roInput.Text.Length Then
                                If IsNumeric("&H" & Mid(roInput.Text, itempStr1 + 2, 1)) Then
                                    roInput.Text = roInput.Text.Insert(itempStr1 + 1, " ")
                                ElseIf Mid(roInput.Text, itempStr1 + 3, 1) = " " Then
                                    itemp2 = 0
                                    itempStr1 = itempStr1 + 1 'add the check number to the first with its parter
                                    For itempStr2 = itempStr1 To roInput.Text.Length
                                        If Mid(roInput.Text, itempStr2 + 1, 1) = " " Then
                                            itemp2 = itemp2 + 1
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    roInput.Text = roInput.Text.Remove(itempStr1, itemp2 - 1)
                                End If
                            End If
                        End If
                        iscounter = 0
                    ElseIf Not IsNumeric("&H" & Mid(roInput.Text, itempStr1 + 2, 1)) And iscounter = 1 Then
                        roInput.Text = roInput.Text.Insert(itempStr1, "0")
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows frmSelect modally, then acts on USelection.rbSelect. For "T" and "S" bData is decoded
    ''' with code page 950 or 936 and replaced by the UTF-8 bytes of that text, and strA shows those
    ''' bytes; for "K", "J" and "V" bData is left as is and only strA receives the spaced hex of the
    ''' decoded text's UTF-8 bytes. Any other value changes neither output.
    ''' </summary>
    Public Sub ShowUSelect(ByRef strA As String, ByRef bData() As Byte)
        Dim iUSelect As New frmSelect
        iUSelect.ShowDialog()

        If USelection.rbSelect = "T" Then
            Dim iString As String = CBinA2TStr(bData) 'Traditional
            MakeUMem(iString, bData)
            strA = (CBinA2BinShowStr(bData))
        ElseIf USelection.rbSelect = "S" Then
            Dim iString As String = CBinA2SStr(bData) 'Simplified
            MakeUMem(iString, bData)
            strA = (CBinA2BinShowStr(bData))
        ElseIf USelection.rbSelect = "K" Then
            ' 949 is Korean and 932 Japanese. "V" uses the code page held in iUniversal_US.iCodePage.
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(949).GetString(bData))) ' KoranBlock selected  
        ElseIf USelection.rbSelect = "J" Then
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(932).GetString(bData))) ' JapaneseBlock selected
        ElseIf USelection.rbSelect = "V" Then
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(iUniversal_US.iCodePage).GetString(bData)))
        End If
    End Sub
    ''' <summary>
    ''' Same choices as ShowUSelect with a second buffer tempData that is never rewritten: for "T"
    ''' and "S" tempString receives the decoded text itself, while for "K", "J" and "V" it receives
    ''' the spaced hex of its UTF-8 bytes, so callers get a different form depending on the choice.
    ''' A Nothing tempData leaves tempString unchanged.
    ''' </summary>
    Public Sub ShowUMSelect(ByRef bData() As Byte, ByRef strA As String, ByRef tempData() As Byte, ByRef tempString As String)
        Dim iUSelect As New frmSelect
        iUSelect.ShowDialog()

        If USelection.rbSelect = "T" Then
            Dim iString As String = CBinA2TStr(bData) 'Traditional
            MakeUMem(iString, bData)
            strA = (CBinA2BinShowStr(bData))
            If Not tempData Is Nothing Then
                tempString = (CBinA2TStr(tempData))
            End If
        ElseIf USelection.rbSelect = "S" Then
            Dim iString As String = CBinA2SStr(bData) 'Simplified
            MakeUMem(iString, bData)
            strA = (CBinA2BinShowStr(bData))
            If Not tempData Is Nothing Then
                tempString = (CBinA2SStr(tempData))
            End If
        ElseIf USelection.rbSelect = "K" Then
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(949).GetString(bData))) ' KoranBlock selected 
            If Not tempData Is Nothing Then
                tempString = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(949).GetString(tempData)))
            End If
        ElseIf USelection.rbSelect = "J" Then
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(932).GetString(bData))) ' JapaneseBlock selected
            If Not tempData Is Nothing Then
                tempString = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(932).GetString(tempData)))
            End If
        ElseIf USelection.rbSelect = "V" Then
            strA = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(iUniversal_US.iCodePage).GetString(bData)))
            If Not tempData Is Nothing Then
                tempString = CBinA2BinShowStr(System.Text.Encoding.UTF8.GetBytes(System.Text.Encoding.GetEncoding(iUniversal_US.iCodePage).GetString(tempData)))
            End If
        End If
    End Sub
End Module
