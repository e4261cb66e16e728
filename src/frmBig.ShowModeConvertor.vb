' Converts the text in a send or receive box between six display modes (0 ASCII, 1 Binary, 2
' Universal, 3 Traditional, 4 Simplified, 5 Variant) by way of a shared byte buffer.
' ShowModeConvertor first rebuilds bData from the box's current text according to OldMode. When
' the send box has a selection (hSL >= 0), it also builds a second buffer, i, from just the
' selected text. It then renders bData in the target mode named by strRbObject, re-highlights the
' rendering of i and writes the new mode back through OldMode. Form fields carry state between
' calls: hSS and hSL for the selection, iUniversal and iUniversal_R for the chosen code pages, and
' the hex-editing counters reset at the end, so callers must pass the same OldMode, bData,
' bData_V, String_T and String_S variables on every call.
Partial Public Class frmBig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Input is typed As Object, so every member used on it is bound at run time and must exist on
    ''' the control passed in: Text, ImeMode, Focus, ScrollToCaret and SelectionStart. strRbObject
    ''' is the target mode letter (A, B, U, T, S or V) and OldMode is the current mode number. Both
    ''' buffers, both remembered strings and OldMode are ByRef, so their new values reach the
    ''' caller. blnSend picks the send-side combo box, radio button and code page field; with it
    ''' False, no selection buffer is built and nothing is highlighted.
    ''' </summary>
    Private Sub ShowModeConvertor(ByRef Input As Object, _
                                  ByRef strRbObject As Char, _
                                  ByRef bData() As Byte, _
                                  ByRef bData_V() As Byte, _
                                  ByRef String_T As String, _
                                  ByRef String_S As String, _
                                  ByVal blnSend As Boolean, _
                                  ByVal blnASCIIMemEstablish As Boolean, _
                                  ByRef OldMode As Integer)

        Dim strUMem As String      'UMem為含16進制位數之字串
        Dim bSel As String          'Select之字串
        ' Holds the bytes of the selected text only; it stays Nothing unless blnSend is True and
        ' hSL >= 0, which is why several branches test i IsNot Nothing before converting it.
        Dim i() As Byte = Nothing
        ' Holds the code page for this call, copied from iUniversal or iUniversal_R, so the
        ' Variant branches decode and re-encode with the same value on either side.
        Dim iUniversal_T As Integer
        ' Holds the selection as text in the current or target mode, for MakeHilight or a later
        ' Make*Mem call; it stays Nothing on paths that never assign it, and the
        ' Universal-to-Binary branch relies on that.
        Dim strH As String

        ' When sending with edit mode on, Edit_Click runs first; otherwise the send box is enabled
        ' so the conversion can rewrite it, and the end of this method disables it again for the
        ' send side.
        If blnSend And blnEdit Then
            Edit_Click()
        Else
            rtxSend.Enabled = True
        End If

        ' Each outer case first turns the text as it is shown in OldMode back into bData (and i),
        ' then the inner Select renders that memory in the target mode. Picking the mode that is
        ' already current has no branch, except in Variant mode, so the text is left as it is.
        Select Case OldMode
            Case 0  'from ASCII to
                'Change ASCII Memory --> Variant Memory
                If Input.Text <> "" And blnASCIIMemEstablish = False And bData Is Nothing Then
                    bData = CStr2ABinA(Input.text)
                    ' bData_V then refers to the same array object as bData; the Universal and
                    ' Variant branches restore it as the remembered buffer when chkRemember is
                    ' checked.
                    If chkRemember.Checked Then
                        bData_V = bData
                    End If
                End If
                ' hSS is a zero-based start and Mid is one-based, hence the + 1. With hSS = 3 and
                ' hSL = 2, Mid returns the 4th and 5th characters. A zero-length selection still
                ' passes hSL >= 0 and gives an empty string.
                If hSL >= 0 And blnSend Then
                    i = CStr2ABinA(Mid(Input.text, hSS + 1, hSL))
                End If
                ' Every target branch follows one pattern: render bData, render i the same way for
                ' MakeHilight, record the new mode in OldMode and set the IME. OldMode and ImeMode
                ' change even when the box is empty.
                Select Case strRbObject
                    Case "B"
                        If Input.Text <> "" Then
                            'Change Variant Mode --> Binary
                            Input.Text = CBinA2BinShowStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 1
                        ' The ASCII, Binary and Universal modes disable the input method editor.
                        ' The Traditional, Simplified and Variant modes use NoControl, so an input
                        ' method can be used only in those modes.
                        Input.ImeMode = ImeMode.Disable
                    Case "U"
                        If Input.Text <> "" Then
                            'Change Variant --> ASCII and Universal
                            ShowUMSelect(bData, bSel, i, strH)
                            Input.Text = bSel
                            If hSL >= 0 And blnSend Then
                                MakeUMem(strH, i)
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 2
                        Input.ImeMode = ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            'Change Variant Mode --> Traditional
                            Input.text = CBinA2TStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2TStr(i))
                            End If
                        End If
                        OldMode = 3
                        Input.ImeMode = ImeMode.NoControl
                    Case "S"
                        If Input.Text <> "" Then
                            'Change Variant Mode --> Simplified
                            Input.text = CBinA2SStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2SStr(i))
                            End If
                        End If
                        OldMode = 4
                        Input.ImeMode = ImeMode.NoControl
                    Case "V"
                        If Input.Text <> "" Then
                            If blnSend Then
                                ' The combo box index is mapped to a code page by
                                ' iEncodingCode.GetEncodingCode. The send side stores it in
                                ' iUniversal and the receive side in iUniversal_R, and
                                ' iUniversal_T carries whichever applies.
                                iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                                iUniversal_T = iUniversal
                            Else
                                iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                                iUniversal_T = iUniversal_R
                            End If
                            ' Encoding.GetEncoding throws for a code page the runtime does not
                            ' support. GetString replaces byte sequences that are invalid in that
                            ' code page, so the shown text need not encode back to exactly these
                            ' bytes.
                            Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                            ' MakeVMem reads the text just assigned, so it must come after the
                            ' decode, and it gets the same code page.
                            MakeVMem(Input.text, bData, iUniversal_T)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                End Select
            ' Binary text is parsed into bytes by BinShowStrMakeMem, and the Universal case below
            ' parses its text the same way; DoFormat runs before the text is read.
            Case 1  'Binary Edit Convert Mode
                If Not Input.Text = "" Then
                    DoFormat()
                    BinShowStrMakeMem(Input.Text, bData)
                    If hSL >= 0 And blnSend Then
                        BinShowStrMakeMem(Mid(Input.text, hSS + 1, hSL), i)
                    End If
                End If
                ' Picking Binary again has no branch here, so after the parse the text stays as
                ' DoFormat left it.
                Select Case strRbObject
                    Case "A"
                        If Not Input.Text = "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2AStr(i))
                            End If
                        End If
                        OldMode = 0
                        Input.ImeMode = ImeMode.Disable
                    Case "U"
                        If Not Input.Text = "" Then
                            ShowUMSelect(bData, bSel, i, strH)
                            Input.Text = bSel
                            If hSL >= 0 And blnSend Then
                                MakeUMem(strH, i)
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 2
                        Input.ImeMode = ImeMode.Disable
                    Case "T"
                        ' With an empty box this branch does nothing at all, so OldMode stays 1,
                        ' unlike the other targets, which always move OldMode.
                        If Not Input.Text = "" Then
                            ' The user must confirm the bytes as Traditional Chinese and
                            ' isTraditional must agree. Either a No answer or a failed check falls
                            ' back to Binary mode.
                            If MsgBox("Make sure Context is Traditional Chinese !", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                If isTraditional(bData) Then
                                    Input.Text = CBinA2TStr(bData)
                                    If hSL >= 0 And blnSend Then
                                        MakeHilight(Input, CBinA2TStr(i))
                                    End If
                                    OldMode = 3
                                    Input.ImeMode = ImeMode.NoControl
                                Else
                                    MsgBox("Is not Traditional Chinese !")
                                    If blnSend Then
                                        ' The Binary radio button of the matching side is checked,
                                        ' so the selected mode on the form agrees with the binary
                                        ' text put back in the box.
                                        rbSend_B.Checked = True
                                    Else
                                        rbReceive_B.Checked = True
                                    End If
                                    Input.Text = CBinA2BinShowStr(bData)
                                    If hSL >= 0 And blnSend Then
                                        MakeHilight(Input, CBinA2BinShowStr(i))
                                    End If
                                    OldMode = 1
                                    Input.ImeMode = ImeMode.Disable
                                End If
                            Else
                                If blnSend Then
                                    rbSend_B.Checked = True
                                Else
                                    rbReceive_B.Checked = True
                                End If
                                Input.Text = CBinA2BinShowStr(bData)
                                If hSL >= 0 And blnSend Then
                                    MakeHilight(Input, CBinA2BinShowStr(i))
                                End If
                                OldMode = 1
                                Input.ImeMode = ImeMode.Disable
                            End If
                        End If
                    Case "S"
                        ' Uses the same confirm-and-check flow as the Traditional branch, with
                        ' isSimplified and CBinA2SStr. An empty box again leaves OldMode at 1.
                        If Not Input.Text = "" Then
                            If MsgBox("Make sure Context is Simplified Chinese !", _
                                      MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                If isSimplified(bData) Then
                                    Input.Text = CBinA2SStr(bData)
                                    If hSL >= 0 And blnSend Then
                                        MakeHilight(Input, CBinA2SStr(i))
                                    End If
                                    OldMode = 4
                                    Input.ImeMode = ImeMode.NoControl
                                Else
                                    MsgBox("Is not Simplified Chinese !")
                                    If blnSend Then
                                        rbSend_B.Checked = True
                                    Else
                                        rbReceive_B.Checked = True
                                    End If
                                    Input.Text = CBinA2BinShowStr(bData)
                                    If hSL >= 0 And blnSend Then
                                        MakeHilight(Input, CBinA2BinShowStr(i))
                                    End If
                                    OldMode = 1
                                    Input.ImeMode = ImeMode.Disable
                                End If
                            Else
                                If blnSend Then
                                    rbSend_B.Checked = True
                                Else
                                    rbReceive_B.Checked = True
                                End If
                                Input.Text = CBinA2BinShowStr(bData)
                                If hSL >= 0 And blnSend Then
                                    MakeHilight(Input, CBinA2BinShowStr(i))
                                End If
                                OldMode = 1
                                Input.ImeMode = ImeMode.Disable
                            End If
                        End If
                    Case "V"
                        ' Works exactly like the Variant branch of the ASCII case: choose the
                        ' side's code page, decode bData, pass the text to MakeVMem and highlight
                        ' the decoded selection.
                        If Not Input.Text = "" Then
                            If blnSend Then
                                iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                                iUniversal_T = iUniversal
                            Else
                                iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                                iUniversal_T = iUniversal_R
                            End If
                            Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                            MakeVMem(Input.text, bData, iUniversal_T)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                End Select
            Case 2  'from Universal to
                'Change Mem --> Variant Memory
                If Input.Text <> "" Then
                    DoFormat()
                    BinShowStrMakeMem(Input.Text, bData)
                    If chkRemember.Checked Then
                        bData_V = bData
                    End If
                    If hSL >= 0 And blnSend Then
                        BinShowStrMakeMem(Mid(Input.text, hSS + 1, hSL), i)
                    End If
                End If
                Select Case strRbObject
                    Case "A"
                        If Input.Text <> "" Then
                            'Change Universal Mode --> ASCII Mode
                            If chkPreTransB.Checked Then
                                ' Only the order of the two checks depends on nLCID.iLCID: 2052
                                ' tries Simplified first, while 1033, 2057, 1028 and every other
                                ' value try Traditional first. The last branch therefore behaves
                                ' like the first.
                                If nLCID.iLCID = 1033 Or nLCID.iLCID = 2057 Or nLCID.iLCID = 1028 Then
                                    If isTraditional(bData) Then
                                        strUMem = CBinA2TStr(bData)
                                        MakeTMem(strUMem, bData)
                                        ' i is converted only when a selection was parsed, and
                                        ' strH is reused to hold its text form.
                                        If Not i Is Nothing Then
                                            strH = CBinA2TStr(i)
                                            MakeTMem(strH, i)
                                        End If
                                    ElseIf isSimplified(bData) Then
                                        strUMem = CBinA2SStr(bData)
                                        MakeSMem(strUMem, bData)
                                        If Not i Is Nothing Then
                                            strH = CBinA2SStr(i)
                                            MakeSMem(strH, i)
                                        End If
                                    End If
                                ElseIf nLCID.iLCID = 2052 Then
                                    If isSimplified(bData) Then
                                        strUMem = CBinA2SStr(bData)
                                        MakeSMem(strUMem, bData)
                                        If Not i Is Nothing Then
                                            strH = CBinA2SStr(i)
                                            MakeSMem(strH, i)
                                        End If
                                    ElseIf isTraditional(bData) Then
                                        strUMem = CBinA2TStr(bData)
                                        MakeTMem(strUMem, bData)
                                        If Not i Is Nothing Then
                                            strH = CBinA2TStr(i)
                                            MakeTMem(strH, i)
                                        End If
                                    End If
                                Else
                                    If isTraditional(bData) Then
                                        strUMem = CBinA2TStr(bData)
                                        MakeTMem(strUMem, bData)
                                        If Not i Is Nothing Then
                                            strH = CBinA2TStr(i)
                                            MakeTMem(strH, i)
                                        End If
                                    ElseIf isSimplified(bData) Then
                                        strUMem = CBinA2SStr(bData)
                                        MakeSMem(strUMem, bData)
                                        If Not i Is Nothing Then
                                            strH = CBinA2SStr(i)
                                            MakeSMem(strH, i)
                                        End If
                                    End If
                                End If
                            End If
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2AStr(i))
                            End If
                        End If
                        OldMode = 0
                        Input.ImeMode = ImeMode.Disable
                    Case "B"
                        If Not Input.Text = "" Then
                            'Change Universal Mode --> Real Binary Mode
                            strUMem = CUBin2Str(bData)
                            ' Without a selection, strH stays Nothing, and the strH Is Nothing
                            ' tests below use that to skip rebuilding i.
                            If Not i Is Nothing Then strH = CUBin2Str(i)
                            ' This uses the same locale-dependent order as the ASCII branch: 2052
                            ' tests Simplified first, and all other values test Traditional first.
                            If nLCID.iLCID = 1033 Or nLCID.iLCID = 2057 Or nLCID.iLCID = 1028 Then
                                If isStrTraditional(strUMem) Then
                                    MakeTMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeTMem(strH, i)
                                    End If
                                ElseIf isStrSimplified(strUMem) Then
                                    MakeSMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeSMem(strH, i)
                                    End If
                                Else
                                    bData = CStr2UBinA(strUMem)
                                    If Not strH Is Nothing Then
                                        i = CStr2UBinA(strH)
                                    End If
                                End If
                            ElseIf nLCID.iLCID = 2052 Then
                                If isStrSimplified(strUMem) Then
                                    MakeSMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeSMem(strH, i)
                                    End If
                                ElseIf isStrTraditional(strUMem) Then
                                    MakeTMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeTMem(strH, i)
                                    End If
                                Else
                                    bData = CStr2UBinA(strUMem)
                                    If Not strH Is Nothing Then
                                        i = CStr2UBinA(strH)
                                    End If
                                End If
                            Else
                                If isStrTraditional(strUMem) Then
                                    MakeTMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeTMem(strH, i)
                                    End If
                                ElseIf isStrSimplified(strUMem) Then
                                    MakeSMem(strUMem, bData)
                                    If Not i Is Nothing Then
                                        MakeSMem(strH, i)
                                    End If
                                Else
                                    bData = CStr2UBinA(strUMem)
                                    If Not strH Is Nothing Then
                                        i = CStr2UBinA(strH)
                                    End If
                                End If
                            End If
                            Input.Text = CBinA2BinShowStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 1
                        Input.ImeMode = ImeMode.Disable
                    Case "T"
                        If Not Input.Text = "" Then
                            'Change Universal Mode --> Traditional Mode
                            Input.Text = StrConv(CUBin2Str(bData), VbStrConv.TraditionalChinese, 2052)
                            MakeTMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CUBin2Str(i))
                            End If
                        End If
                        OldMode = 3
                        Input.ImeMode = ImeMode.NoControl
                    Case "S"
                        If Not Input.Text = "" Then
                            'Change Universal Mode --> Simplified Mode
                            Input.Text = StrConv(CUBin2Str(bData), VbStrConv.SimplifiedChinese, 2052)
                            MakeSMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CUBin2Str(i))
                            End If
                        End If
                        OldMode = 4
                        Input.ImeMode = ImeMode.NoControl
                    Case "V"
                        'Change Universal Mode --> Variant Mode
                        If Not Input.text = "" Then
                            ' With chkRemember checked, the bytes saved in bData_V replace the
                            ' parsed buffer; otherwise MakeUMem rebuilds bData from the Universal
                            ' text.
                            If chkRemember.Checked Then
                                bData = bData_V
                            Else
                                MakeUMem(Input.text, bData)
                            End If
                            If blnSend Then
                                iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                                iUniversal_T = iUniversal
                            Else
                                iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                                iUniversal_T = iUniversal_R
                            End If
                            Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                            MakeVMem(Input.text, bData, iUniversal_T)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                    ' Picking Universal again has no branch, so only the parse above has run and
                    ' the text is unchanged.
                    Case "U"
                End Select
            Case 3  'From Traditional Chinese Mode to
                ' Traditional text drives the memory here: MakeTMem rebuilds bData from it,
                ' String_T keeps the exact text when chkRemember is checked, and the selected
                ' substring goes through MakeTMem into i.
                If Not Input.Text = "" Then
                    'Change Trditional Mode --> Memory
                    MakeTMem(Input.Text, bData)
                    If chkRemember.Checked Then
                        String_T = Input.text
                    End If
                    If hSL >= 0 And blnSend Then
                        strH = Mid(Input.text, hSS + 1, hSL)
                        MakeTMem(strH, i)
                    End If
                End If
                Select Case strRbObject
                    Case "A"
                        If Not Input.Text = "" Then
                            'Change Trditional Mode --> ASCII Mode
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2AStr(i))
                            End If
                        End If
                        OldMode = 0
                        Input.ImeMode = ImeMode.Disable
                    Case "B"
                        If Not Input.Text = "" Then
                            'Change Traditional Mode --> Real Binary Mode
                            Input.Text = CBinA2BinShowStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 1
                        Input.ImeMode = ImeMode.Disable
                    Case "U"
                        If Not Input.Text = "" Then
                            'change Traditional Mode --> Universal Mode
                            ShowUMSelect(bData, bSel, i, strH)
                            Input.Text = bSel
                            If hSL >= 0 And blnSend Then
                                MakeUMem(strH, i)
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 2
                        Input.ImeMode = ImeMode.Disable
                    Case "S"
                        If Not Input.Text = "" Then
                            'Change Trditional Mode --> Simplified Mode
                            Input.text = StrConv(Input.text, VbStrConv.SimplifiedChinese, 2052)
                            MakeSMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                strH = StrConv(strH, VbStrConv.SimplifiedChinese, 2052)
                                MakeHilight(Input, strH)
                            End If
                        End If
                        OldMode = 4
                        Input.ImeMode = ImeMode.NoControl
                    Case "V"
                        ' This guard tests bData, not the text. The length test is nested because
                        ' VB's And evaluates both operands, so bData.Length in one combined
                        ' condition would throw when bData is Nothing.
                        If Not bData Is Nothing Then
                            If bData.Length > 0 Then
                                'Change Trditional Mode --> Variant Mode
                                If chkRemember.Checked Then
                                    ' Remembering here keeps the bytes built from the Traditional
                                    ' text, so a later Universal-to-Variant or Variant-to-Variant
                                    ' switch can restore them.
                                    bData_V = bData
                                End If
                                If blnSend Then
                                    iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                                    iUniversal_T = iUniversal
                                Else
                                    iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                                    iUniversal_T = iUniversal_R
                                End If
                                Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                                If hSL >= 0 And blnSend Then
                                    MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                                End If
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                    ' Picking Traditional again has no branch, so only the memory rebuild above
                    ' has run.
                    Case "T"
                End Select
            Case 4  'From Simplified Mode to
                'Change Simplified Mode --> Memory
                If Not Input.Text = "" Then
                    MakeSMem(Input.Text, bData)
                    If chkRemember.Checked Then
                        String_S = Input.text
                    End If
                    If hSL >= 0 And blnSend Then
                        strH = Mid(Input.text, hSS + 1, hSL)
                        MakeSMem(strH, i)
                    End If
                End If
                Select Case strRbObject
                    Case "A"
                        If Not Input.Text = "" Then
                            'Change Simplified Mode --> ASCII Mode
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2AStr(i))
                            End If
                        End If
                        OldMode = 0
                        Input.ImeMode = ImeMode.Disable
                    Case "B"
                        If Not Input.Text = "" Then
                            'Change Simplified Mode --> Real Binary Mode
                            Input.Text = ""
                            Input.Text = CBinA2BinShowStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 1
                        Input.ImeMode = ImeMode.Disable
                    Case "U"
                        If Not Input.Text = "" Then
                            'change Simplified Mode --> Universal Mode
                            ShowUMSelect(bData, bSel, i, strH)
                            Input.Text = bSel
                            If hSL >= 0 And blnSend Then
                                MakeUMem(strH, i)
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 2
                        Input.ImeMode = ImeMode.Disable
                    Case "T"
                        If Not Input.Text = "" Then
                            'Change Simplified Mode --> Traditional Mode
                            Input.Text = StrConv(Input.Text, VbStrConv.TraditionalChinese, 2052)
                            MakeTMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                strH = StrConv(strH, VbStrConv.TraditionalChinese, 2052)
                                MakeHilight(Input, strH)
                            End If
                        End If
                        OldMode = 3
                        Input.ImeMode = ImeMode.NoControl
                    Case "V"
                        ' The same nested guard as in the Traditional case keeps bData.Length from
                        ' being read on Nothing.
                        If Not bData Is Nothing Then
                            If bData.Length > 0 Then
                                'Change Simplified Mode --> Variant Mode
                                If chkRemember.Checked Then
                                    bData_V = bData
                                End If
                                If blnSend Then
                                    iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                                    iUniversal_T = iUniversal
                                Else
                                    iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                                    iUniversal_T = iUniversal_R
                                End If
                                Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                                If hSL >= 0 And blnSend Then
                                    MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                                End If
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                End Select
            Case 5  'From Variant Mode to
                ' The code page is chosen before parsing, because MakeVMem needs it to turn the
                ' Variant text back into bytes.
                If blnSend Then
                    iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                    iUniversal_T = iUniversal
                Else
                    iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                    iUniversal_T = iUniversal_R
                End If
                If Not Input.Text = "" Then
                    ' Staying in Variant mode with a remembered buffer, blnUniversalKI False and
                    ' chkRemember checked reuses bData_V instead of re-encoding the text, so the
                    ' saved bytes survive a decode that may not round-trip. Every other case
                    ' re-encodes the shown text.
                    If strRbObject = "V" And bData_V IsNot Nothing And Not blnUniversalKI And chkRemember.Checked Then
                        bData = bData_V
                    Else
                        MakeVMem(Input.Text, bData, iUniversal_T)
                    End If
                    If hSL >= 0 And blnSend Then
                        ' The selection is cut with the same zero-based to one-based shift as
                        ' elsewhere and encoded with the same code page.
                        strH = Mid(Input.text, hSS + 1, hSL)
                        MakeVMem(strH, i, iUniversal_T)
                    End If
                End If
                Select Case strRbObject
                    Case "A"
                        If Not Input.Text = "" Then
                            'Change Variant Mode --> ASCII Mode
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2AStr(i))
                            End If
                        End If
                        OldMode = 0
                        Input.ImeMode = ImeMode.Disable
                    Case "B"
                        If Not Input.Text = "" Then
                            'Change Variant Mode --> Real Binary Mode
                            Input.Text = ""
                            Input.Text = CBinA2BinShowStr(bData)
                            If hSL >= 0 And blnSend Then
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 1
                        Input.ImeMode = ImeMode.Disable
                    Case "U"
                        'Change Variant --> Universal Memory
                        If Not Input.Text = "" Then
                            ShowUMSelect(bData, bSel, i, strH)
                            Input.Text = bSel
                            If hSL >= 0 And blnSend Then
                                MakeUMem(strH, i)
                                MakeHilight(Input, CBinA2BinShowStr(i))
                            End If
                        End If
                        OldMode = 2
                        Input.ImeMode = ImeMode.Disable
                    Case "T"
                        If Not Input.Text = "" Then
                            'Change Mem --> Traditional Mode
                            If blnUniversalKI = False And chkRemember.Checked Then
                                Input.text = String_T
                            Else
                                Input.text = CBinA2TStr(bData)
                            End If
                            MakeTMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                ' strH still holds the Variant selection text; StrConv brings it
                                ' to Traditional so it can be found in the new text.
                                strH = StrConv(strH, VbStrConv.TraditionalChinese, 2052)
                                MakeHilight(Input, strH)
                            End If
                        End If
                        OldMode = 3
                        Input.ImeMode = ImeMode.NoControl
                    Case "S"
                        If Not Input.Text = "" Then
                            'Change Mem --> Simplified Mode
                            If blnUniversalKI = False And chkRemember.Checked Then
                                Input.text = String_S
                            Else
                                Input.text = CBinA2SStr(bData)
                            End If
                            MakeSMem(Input.Text, bData)
                            If hSL >= 0 And blnSend Then
                                strH = StrConv(strH, VbStrConv.SimplifiedChinese, 2052)
                                MakeHilight(Input, strH)
                            End If
                        End If
                        OldMode = 4
                        Input.ImeMode = ImeMode.NoControl
                    Case "V"
                        'Change Variant Mode --> Variant Mode
                        If blnUniversalKI = False And chkRemember.Checked Then
                            bData = bData_V
                        End If
                        If blnSend Then
                            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.selectedindex)
                            iUniversal_T = iUniversal
                        Else
                            iUniversal_R = iEncodingCode.GetEncodingCode(cmbUniversal_R.selectedindex)
                            iUniversal_T = iUniversal_R
                        End If
                        ' Unlike the other Variant branches, this one tests bData rather than the
                        ' text, so an empty box can still be filled from a remembered buffer.
                        If Not bData Is Nothing Then
                            Input.text = System.Text.Encoding.GetEncoding(iUniversal_T).GetString(bData)
                        End If
                        ' i is tested because with an empty box no selection bytes were built.
                        ' GetString would otherwise receive Nothing.
                        If hSL >= 0 And blnSend And i IsNot Nothing Then
                            MakeHilight(Input, System.Text.Encoding.GetEncoding(iUniversal_T).GetString(i))
                        End If
                        OldMode = 5
                        Input.ImeMode = ImeMode.NoControl
                End Select
        End Select

        ' The send box is disabled after every send-side conversion; the next call re-enables it,
        ' or runs Edit_Click first when edit mode is on.
        If blnSend Then
            rtxSend.Enabled = False
        End If
        ' Focus returns to the box, and the caret is placed at the length of rtxSend's text.
        Input.Focus()
        Input.ScrollToCaret()
        Input.selectionstart = rtxSend.TextLength
        If blnSend Then
            ' After a switch into Binary or Universal on the send side, the hex-editing state for
            ' that mode is reset: the tracked position moves to the end of the text, the character
            ' and delete counters restart at zero and insert mode is switched on.
            If strRbObject = "B" Then
                TextNowPosition = rtxSend.TextLength
                HexDataCharCount = 0
                deleteCount = 0
                blnInsertMode = True
            ElseIf strRbObject = "U" Then
                ' Universal keeps its own _U copies of the same position, counters and insert
                ' flag, so the two hex modes never share editing state.
                TextNowPosition_U = rtxSend.TextLength
                HexDataCharCount_U = 0
                deleteCount_U = 0
                blnInsertMode_U = True
            End If
        End If
    End Sub

End Class
