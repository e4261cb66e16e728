' Switches the view a text box shows between six renderings of one byte buffer, bData, which holds
' the content between switches. OldMode numbers the current view (0 B, 1 A, 2 U, 3 T, 4 S, 5 V)
' and chRB names the requested one. Each branch first rebuilds bData from the current text with
' the parser for OldMode, then renders bData in the requested form and writes the new mode number
' back into OldMode. OldMode, bData and blnASCIImemEstablish are ByRef state, so a caller must
' pass the same variables on every call. The V view takes its encoding from cmbUniversalM through
' iEncodingCode and keeps it in the iUniversal field.
Imports System.Timers
Imports System
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.VariantType
Imports Microsoft.Win32
Imports RS_232_Communication.clsPerfectComm

Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input is late-bound as Object, so its Text and ImeMode members are resolved at run time and
    ''' must exist on whatever control is passed. When the text is empty, both the buffer rebuild
    ''' and the re-rendering are skipped, but OldMode and ImeMode still switch. A, B and U views
    ''' disable the IME, while T, S and V views set it to NoControl.
    ''' </summary>
    Private Sub ShowModeConvertor(ByRef Input As Object, ByRef chRB As Char, ByRef bData As Byte(), ByRef blnASCIImemEstablish As Boolean, ByRef OldMode As Integer, ByRef blnBinaryCZeroFirst As Boolean)

        '1033:English (United States)
        '2057:English (United Kingdom)
        '1028:Chinese (Taiwan)
        '2052:Chinese (China)

        Dim strGData As String

        ' While blnBinaryCZeroFirst is True the call changes nothing at all, including OldMode, so
        ' the tracked mode stays where it was.
        If blnBinaryCZeroFirst = False Then
            ' The outer Select picks the parser for the text as it is now, and the inner Select
            ' picks the renderer for chRB.
            Select Case OldMode
                Case 0
                    ' Mode 0 has no "B" branch, so asking for B while already in B only re-parses
                    ' the shown string into bData.
                    If Input.Text <> "" Then BinShowStrMakeMem(Input.Text, bData)
                    Select Case chRB
                        Case "A" '<----- A Mode and A mode turn on Pre transferred math
                            ' Setting blnASCIImemEstablish tells a later switch out of mode 1 to
                            ' keep this bData instead of re-parsing the A text.
                            If Input.Text <> "" Then Input.Text = CBinA2AStr(bData) : blnASCIImemEstablish = True
                            OldMode = 1
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "U" '<-----
                            ' ShowUSelect returns the U text through strGData, which is then
                            ' copied into the box.
                            If Input.Text <> "" Then ShowUSelect(strGData, bData) : Input.text = strGData
                            OldMode = 2
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "T"

                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                            ' The inner If takes the Else, so bytes that isTraditional rejects are
                            ' shown in the A rendering while OldMode still becomes 3.
                            If Input.Text <> "" Then If isTraditional(bData) Then Input.Text = CBinA2TStr(bData) Else Input.Text = CBinA2AStr(bData)

                            OldMode = 3
                        Case "S"

                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                            If Input.Text <> "" Then If isSimplified(bData) Then Input.Text = CBinA2SStr(bData) Else Input.Text = CBinA2AStr(bData)

                            OldMode = 4
                        Case "V"

                            ' The encoding index is read from the combo box on each switch into V,
                            ' and the bytes are decoded with that code page.
                            If Input.Text <> "" Then iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex) : Input.text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    End Select

                ' bData is re-parsed from the A text only when it is not Nothing and
                ' blnASCIImemEstablish is False, otherwise the buffer already held is reused as
                ' the source for the new view.
                Case 1
                    'Moved inside 1 from 00-00 case for the missing of "Case Any LCID" with transferring into bdata
                    If Input.Text <> "" And Not blnASCIImemEstablish And Not bData Is Nothing Then bData = CStr2ABinA(Input.text)
                    Select Case chRB
                        ' Choosing A while already in A leaves both the text and the mode as they
                        ' are.
                        Case "A"

                        Case "B"
                            If Input.Text <> "" Then Input.Text = CBinA2BinShowStr(bData)
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "U"

                            If Input.Text <> "" Then ShowUSelect(strGData, bData) : Input.text = strGData
                            OldMode = 2
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "T"

                            If Input.Text <> "" Then Input.Text = CBinA2TStr(bData)
                            OldMode = 3
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "S"

                            If Input.Text <> "" Then Input.Text = CBinA2SStr(bData)
                            OldMode = 4
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "V"

                            ' After decoding, MakeVMem re-encodes the shown text into bData, so
                            ' the buffer matches what V displays.
                            If Input.Text <> "" Then iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex) : Input.text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData) : MakeVMem(Input.text, bData, iUniversal)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    End Select

                Case 2
                    ' The U text is parsed with the same routine as mode 0 to rebuild bData.
                    If Input.Text <> "" Then BinShowStrMakeMem(Input.Text, bData)
                    Select Case chRB
                        Case "A"
                            If Input.Text <> "" Then

                                ' With chkPreTransM checked, the bytes are first rewritten through
                                ' a T or S conversion before the A view is built, and bytes that
                                ' fit neither test are left as they were.
                                If chkPreTransM.Checked = True Then
                                    ' The locale only sets which test runs first: 1033, 2057, 1028
                                    ' and any other LCID try isTraditional first, while 2052 tries
                                    ' isSimplified first.
                                    If nLCID.iLCID = 1033 Or nLCID.iLCID = 2057 Or nLCID.iLCID = 1028 Then '  <------ 1033:English (United States)
                                        If isTraditional(bData) Then strGData = CBinA2TStr(bData) : MakeTMem(strGData, bData) Else If isSimplified(bData) Then strGData = CBinA2SStr(bData) : MakeSMem(strGData, bData)
                                    ElseIf nLCID.iLCID = 2052 Then '  <------ 2052:Chinese (China)
                                        If isSimplified(bData) Then strGData = CBinA2SStr(bData) : MakeSMem(strGData, bData) Else If isTraditional(bData) Then strGData = CBinA2TStr(bData) : MakeTMem(strGData, bData)
                                    Else
                                        If isTraditional(bData) Then strGData = CBinA2TStr(bData) : MakeTMem(strGData, bData) Else If isSimplified(bData) Then strGData = CBinA2SStr(bData) : MakeSMem(strGData, bData)
                                    End If

                                End If

                                ' This runs whether or not the pre-conversion happened, so the A
                                ' view always comes from the current bData.
                                Input.Text = CBinA2AStr(bData)
                                blnASCIIMemEstablish = True

                            End If
                            OldMode = 1
                            Input.ImeMode = Windows.Forms.ImeMode.Disable

                        Case "B"
                            If Input.Text <> "" Then
                                ' strGData holds the decoded text so it can be re-encoded into
                                ' bData by whichever memory routine is chosen below.
                                strGData = CUBin2Str(bData)
                                If nLCID.iLCID = 1033 Or nLCID.iLCID = 2057 Or nLCID.iLCID = 1028 Then '  <------ 1033:English (United States)
                                    ' If the bytes pass neither T nor S test, bData is rebuilt
                                    ' with CStr2UBinA from the decoded string, so B always shows a
                                    ' freshly built buffer.
                                    If isTraditional(bData) Then MakeTMem(strGData, bData) Else If isSimplified(bData) Then MakeSMem(strGData, bData) Else bData = CStr2UBinA(strGData)
                                ElseIf nLCID.iLCID = 2052 Then '  <------ 2052:Chinese (China)
                                    If isSimplified(bData) Then MakeSMem(strGData, bData) Else If isTraditional(bData) Then MakeTMem(strGData, bData) Else bData = CStr2UBinA(strGData)
                                Else
                                    If isTraditional(bData) Then MakeTMem(strGData, bData) Else If isSimplified(bData) Then MakeSMem(strGData, bData) Else bData = CStr2UBinA(strGData)
                                End If

                                ' The B view is drawn from bData after that rebuild, not from the
                                ' bytes parsed at the top of the case.
                                Input.Text = CBinA2BinShowStr(bData)

                            End If
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable

                        ' Choosing U while already in U only re-parses the text into bData.
                        Case "U"

                        Case "T"
                            If Input.Text <> "" Then

                                ' StrConv is called with locale 2052 for the Chinese conversion,
                                ' and MakeTMem then stores the converted text, so bData follows
                                ' the conversion.
                                Input.Text = StrConv(CUBin2Str(bData), VbStrConv.TraditionalChinese, 2052)

                                MakeTMem(Input.Text, bData)

                            End If
                            OldMode = 3
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl

                        Case "S"
                            If Input.Text <> "" Then

                                Input.Text = StrConv(CUBin2Str(bData), VbStrConv.SimplifiedChinese, 2052)

                                MakeSMem(Input.Text, bData)

                            End If
                            OldMode = 4
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "V"
                            If Input.text <> "" Then strGData = CUBin2Str(bData) : iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex) : MakeVMem(strGData, bData, iUniversal) : Input.text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    End Select
                Case 3
                    ' In mode 3 the displayed text itself is the source of bData, through
                    ' MakeTMem.
                    If Input.Text <> "" Then MakeTMem(Input.text, bData)
                    Select Case chRB
                        Case "A"
                            If Input.Text <> "" Then Input.Text = CBinA2AStr(bData) : blnASCIImemEstablish = True
                            OldMode = 1
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "B"
                            If Input.Text <> "" Then Input.Text = CBinA2BinShowStr(bData)
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "U"
                            If Input.Text <> "" Then ShowUSelect(strGData, bData) : Input.text = strGData
                            OldMode = 2
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "S"
                            ' The S view is produced by converting the T text with StrConv, not by
                            ' re-reading the bytes, and bData is then rebuilt from the result.
                            If Input.Text <> "" Then Input.Text = StrConv(Input.Text, VbStrConv.SimplifiedChinese, 2052) : MakeSMem(Input.text, bData)
                            OldMode = 4
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "V"

                            ' Unlike the other branches, this one is guarded by a non-empty bData
                            ' rather than a non-empty text box.
                            If Not bData Is Nothing Then If bData.Length > 0 Then iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex) : Input.text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        ' T while already in T changes nothing beyond the re-parse above.
                        Case "T"

                    End Select

                Case 4
                    ' Mode 4 has no "S" branch, so S while already in S only re-parses the text
                    ' into bData.
                    If Input.Text <> "" Then MakeSMem(Input.Text, bData)
                    Select Case chRB
                        Case "A"

                            If Input.Text <> "" Then Input.Text = CBinA2AStr(bData) : blnASCIImemEstablish = True
                            OldMode = 1
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "B"

                            ' The box is cleared before the B string is assigned, so the new text
                            ' replaces the old in two steps.
                            If Input.Text <> "" Then Input.Text = "" : Input.Text = CBinA2BinShowStr(bData)
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "U"

                            If Input.Text <> "" Then ShowUSelect(strGData, bData) : Input.text = strGData
                            OldMode = 2
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "T"

                            If Input.Text <> "" Then Input.Text = StrConv(Input.Text, VbStrConv.TraditionalChinese, 2052) : MakeTMem(Input.text, bData)
                            OldMode = 3
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "V"

                            If Not bData Is Nothing Then If bData.Length > 0 Then iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex) : Input.Text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    End Select
                Case 5
                    ' MakeVMem uses the iUniversal left by the previous V render, because the
                    ' combo box is read only after this, in the branches that render V.
                    If Input.Text <> "" Then MakeVMem(Input.Text, bData, iUniversal)
                    Select Case chRB
                        Case "A"
                            If Input.Text <> "" Then Input.Text = CBinA2AStr(bData) : blnASCIImemEstablish = True
                            OldMode = 1
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "B"
                            If Input.Text <> "" Then Input.Text = "" : Input.Text = CBinA2BinShowStr(bData)
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "U"
                            If Input.Text <> "" Then ShowUSelect(strGData, bData) : Input.text = strGData
                            OldMode = 2
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        Case "T"
                            ' Leaving V for T or S rebuilds bData from the V text but leaves the
                            ' box text unchanged.
                            If Input.Text <> "" Then MakeTMem(Input.Text, bData)
                            OldMode = 3
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                        Case "S"
                            If Input.Text <> "" Then MakeSMem(Input.Text, bData)
                            OldMode = 4
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl

                        Case "V"

                            ' For V while already in V, the encoding is read again without
                            ' checking for empty text, so a new combo selection is applied to the
                            ' stored bytes.
                            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex)

                            ' The bytes are decoded even when empty, giving an empty string, but
                            ' the decode is skipped when bData is Nothing.
                            If Not bData Is Nothing Then Input.Text = System.Text.Encoding.GetEncoding(iUniversal).GetString(bData)
                            OldMode = 5
                            Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    End Select
            End Select
        Else
            'do nothing in first time that form showed.
        End If
    End Sub

End Class
