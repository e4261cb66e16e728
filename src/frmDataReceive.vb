' Shows the received bytes, held in pReceive.RbData, in a text box under one of six views picked
' by radio buttons, and redraws the box whenever the view or the code page combo changes. Every
' view change goes through ShowModeConvertor. It first rebuilds the byte array from the text as it
' reads under the old view, stored in pReceive.rOldMode, and then renders those bytes in the new
' view and writes back the new mode number. The field bData_V keeps a copy of rebuilt bytes, which
' the V view decodes with the code page chosen in cmbUniversal and held in iUniversal. Two buttons
' clear the data and show a one-byte additive checksum of it.
Imports System.Text

Public Class frmDataReceive
    ''' <summary>
    ''' bData_V holds the bytes decoded in V mode.
    ''' </summary>
    Dim iUniversal As Integer
    ''' <summary>
    ''' Set when bytes are rebuilt at the start of a change away from B, A or U, and on entry to V
    ''' from T or S. The V renders that decode it let a code page change reinterpret these bytes
    ''' instead of bytes rebuilt from already decoded text.
    ''' </summary>
    Dim bData_V() As Byte = Nothing
    Private Sub btnReceiveClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveClear.Click
        txtReceive.Text = ""
        ' ReDim to -1 leaves an empty array, not Nothing, so the B handler's Nothing check still
        ' passes and a checksum taken after clearing shows 00.
        ReDim pReceive.RbData(-1)
        ' Dropped as well, so a later V view cannot decode bytes from before the clear.
        bData_V = Nothing
    End Sub

    Private Sub rbReceive_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_A.CheckedChanged
        If rbReceive_A.Checked Then
            ShowModeConvertor(txtReceive, "A", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub

    Private Sub rbReceive_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_B.CheckedChanged
        If rbReceive_B.Checked Then
            ' Only this view skips the render when there is no byte array; the other handlers pass
            ' pReceive.RbData as it is.
            If pReceive.RbData IsNot Nothing Then
                ShowModeConvertor(txtReceive, "B", pReceive.RbData, True, pReceive.rOldMode)
            End If
        End If
    End Sub

    Private Sub rbReceive_U_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_U.CheckedChanged
        If rbReceive_U.Checked Then
            ShowModeConvertor(txtReceive, "U", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub

    Private Sub rbReceive_T_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_T.CheckedChanged
        If rbReceive_T.Checked Then
            ShowModeConvertor(txtReceive, "T", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub

    Private Sub rbReceive_S_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_S.CheckedChanged
        If rbReceive_S.Checked Then
            ShowModeConvertor(txtReceive, "S", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub

    Private Sub rbReceive_V_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbReceive_V.CheckedChanged
        If rbReceive_V.Checked Then
            ' Read from the combo before the render; several V branches in ShowModeConvertor read
            ' it again themselves.
            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
            ShowModeConvertor(txtReceive, "V", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub

    Private Sub cmbUniversal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUniversal.SelectedIndexChanged
        ' Updated before the redraw, so while V is shown the MakeVMem rebuild at the start of the
        ' mode 5 branch already runs with the newly chosen code page.
        iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
        ' The combo redraws only while the V button is checked.
        If rbReceive_V.Checked Then
            ShowModeConvertor(txtReceive, "V", pReceive.RbData, True, pReceive.rOldMode)
        End If
    End Sub
#Region "Receive Data Mode Change Show"
    ''' <summary>
    ''' Mode numbers written to OldMode: 0 for B, 1 for A, 2 for U, 3 for T, 4 for S, 5 for V. All
    ''' arguments are ByRef, so reassigning bData or OldMode updates the pReceive values that the
    ''' handlers pass in. Input is an Object, so Text and ImeMode are resolved at run time on
    ''' txtReceive. A branch that sets the mode to 0, 1 or 2 disables the IME, and one that sets 3,
    ''' 4 or 5 leaves it uncontrolled.
    ''' </summary>
    Private Sub ShowModeConvertor(ByRef Input As Object, ByRef chRB As Char, ByRef bData() As Byte, ByRef blnASCIIMemEstablish As Boolean, ByRef OldMode As Integer)
        ' Outer case picks how bData is rebuilt from the text of the old view; the inner case
        ' renders it in the new view. In the A, B and U renders an empty box skips the render, but
        ' the mode number still changes.
        Select Case OldMode
            Case 0
                If Input.Text <> "" Then
                    With Input
                        Dim strText As String = .Text
                        ' BinShowStrMakeMem takes the shown B text and the byte array ByRef and
                        ' may rewrite both, so the local copy of the text is written back
                        ' afterwards.
                        BinShowStrMakeMem(strText, bData)
                        .Text = strText
                    End With
                    ' Keep the bytes rebuilt from B for a later V view.
                    bData_V = bData
                End If
                Select Case chRB
                    Case "A"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                        End If
                        OldMode = 1
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "U"
                        Dim sDat As String
                        If Input.Text <> "" Then
                            ' ShowUSelect fills sDat from bData for the U view.
                            ShowUSelect(sDat, bData)
                            Input.Text = sDat
                        End If
                        OldMode = 2
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            ' Yes renders with CBinA2TStr and moves to mode 3. No renders the
                            ' bytes back in B form and keeps mode 0, so the box shows B text while
                            ' the T button is checked.
                            If MsgBox("Make sure Context is Traditional Chinese !", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Input.Text = CBinA2TStr(bData)
                                OldMode = 3
                                Input.ImeMode = Windows.Forms.ImeMode.NoControl
                            Else
                                Input.Text = CBinA2BinShowStr(bData)
                                OldMode = 0
                                Input.ImeMode = Windows.Forms.ImeMode.Disable
                            End If
                        End If
                    Case "S"
                        If Input.Text <> "" Then
                            ' Yes renders with CBinA2SStr and moves to mode 4; No leaves both the
                            ' text and the mode as they were.
                            If MsgBox("Make sure Context is Simplified Chinese !", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Input.Text = CBinA2SStr(bData)
                                OldMode = 4
                                Input.ImeMode = Windows.Forms.ImeMode.NoControl
                            End If
                        Else
                            ' Reached when the box is empty: the bytes are rendered in B form and
                            ' the mode stays 0.
                            Input.Text = CBinA2BinShowStr(bData)
                            OldMode = 0
                            Input.ImeMode = Windows.Forms.ImeMode.Disable
                        End If
                    Case "V"
                        If Input.Text <> "" Then
                            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                            ' The bytes just rebuilt from the B text are decoded directly with the
                            ' selected code page.
                            Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                End Select
            Case 1
                If Input.Text <> "" And blnASCIIMemEstablish <> True And bData IsNot Nothing Then
                    With Input
                        Dim strText As String = .text
                        bData = CStr2ABinA(strText)
                        .Text = strText
                    End With
                    bData_V = bData
                End If
                Select Case chRB
                    Case "B"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2BinShowStr(bData)
                        End If
                        OldMode = 0
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "U"
                        If Input.Text <> "" Then
                            Dim sDat As String
                            ShowUSelect(sDat, bData)
                            Input.Text = sDat
                        End If
                        OldMode = 2
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2TStr(bData)
                        End If
                        OldMode = 3
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "S"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2SStr(bData)
                        End If
                        OldMode = 4
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "V"
                        If Input.Text <> "" Then
                            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                            Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                            ' MakeVMem gets the decoded text, the bytes and the code page, so
                            ' bData may be rebuilt from the text as V shows it.
                            MakeVMem(Input.text, bData, iUniversal)
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                End Select
            Case 2
                If Input.Text <> "" Then
                    With Input
                        Dim strText As String = .Text
                        BinShowStrMakeMem(strText, bData)
                        .Text = strText
                    End With
                    bData_V = bData
                End If
                Select Case chRB
                    Case "A"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                        End If
                        OldMode = 1
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "B"
                        If Input.Text <> "" Then
                            Dim sDat As String = CUBin2Str(bData)
                            ' The branches decide only which of isTraditional and isSimplified is
                            ' tried first. iLCID 2052 tries simplified first, and any other value
                            ' tries traditional first, since the first and last branches match.
                            ' The matching MakeTMem or MakeSMem rebuilds bData from the U string,
                            ' and if neither test holds, CStr2UBinA does. Example: with iLCID 1033
                            ' and bytes for which both tests hold, MakeTMem is used.
                            If nLCID.iLCID = 1033 Or nLCID.iLCID = 2057 Or nLCID.iLCID = 1028 Then
                                If isTraditional(bData) Then
                                    MakeTMem(sDat, bData)
                                ElseIf isSimplified(bData) Then
                                    MakeSMem(sDat, bData)
                                Else
                                    bData = CStr2UBinA(sDat)
                                End If
                            ElseIf nLCID.iLCID = 2052 Then
                                If isSimplified(bData) Then
                                    MakeSMem(sDat, bData)
                                ElseIf isTraditional(bData) Then
                                    MakeTMem(sDat, bData)
                                Else
                                    bData = CStr2UBinA(sDat)
                                End If
                            Else
                                If isTraditional(bData) Then
                                    MakeTMem(sDat, bData)
                                ElseIf isSimplified(bData) Then
                                    MakeSMem(sDat, bData)
                                Else
                                    bData = CStr2UBinA(sDat)
                                End If
                            End If

                            ' The bytes rebuilt from the U string are then shown in B form.
                            Input.Text = CBinA2BinShowStr(bData)
                        End If
                        OldMode = 0
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            Input.Text = CUBin2Str(bData)
                        End If
                        OldMode = 3
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "S"
                        If Input.Text <> "" Then
                            ' U to S converts the U string to simplified characters with StrConv.
                            ' MakeSMem then rebuilds bData from the converted text so the stored
                            ' bytes match what S shows.
                            Input.Text = StrConv(CUBin2Str(bData), VbStrConv.SimplifiedChinese, &H804)
                            MakeSMem(Input.Text, bData)
                        End If
                        OldMode = 4
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "V"
                        If Input.text <> "" Then
                            ' U to V decodes bData_V, the copy saved when this branch rebuilt the
                            ' bytes. MakeVMem gets the string that CUBin2Str makes from those
                            ' bytes, not the decoded text.
                            bData = bData_V
                            Dim sDat As String = CUBin2Str(bData)
                            iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                            Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                            MakeVMem(sDat, bData, iUniversal)
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    ' No render here; choosing U again from mode 2 only runs the rebuild above.
                    Case "U"
                End Select
            Case 3
                If Input.Text <> "" Then
                    ' Rebuild bData from the text as the T view shows it.
                    MakeTMem(Input.Text, bData)
                End If
                Select Case chRB
                    Case "A"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                        End If
                        OldMode = 1
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "B"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2BinShowStr(bData)
                        End If
                        OldMode = 0
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "U"
                        If Input.Text <> "" Then
                            Dim sDat As String
                            ShowUSelect(sDat, bData)
                            Input.text = sDat
                        End If
                        OldMode = 2
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "S"
                        If Input.Text <> "" Then
                            ' T to S converts the shown characters themselves with StrConv and
                            ' rebuilds bData from the result, so the bytes change along with the
                            ' characters.
                            Input.Text = StrConv(Input.Text, VbStrConv.SimplifiedChinese, &H804)
                            MakeSMem(Input.Text, bData)
                        End If
                        OldMode = 4
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "V"
                        ' This branch tests the byte array instead of the text. A non-empty array
                        ' is saved in bData_V and decoded with the current code page. With none,
                        ' the text stays as T showed it, though the mode still becomes 5.
                        If bData IsNot Nothing Then
                            If bData.Length > 0 Then
                                bData_V = bData
                                iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                                Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    ' No render here; choosing T again from mode 3 only runs the rebuild above.
                    Case "T"
                End Select
            Case 4
                If Input.Text <> "" Then
                    ' Rebuild bData from the text as the S view shows it.
                    MakeSMem(Input.Text, bData)
                End If
                Select Case chRB
                    Case "A"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                        End If
                        OldMode = 1
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "B"
                        If Input.Text <> "" Then
                            Input.Text = ""
                            Input.Text = CBinA2BinShowStr(bData)
                        End If
                        OldMode = 0
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "U"
                        If Input.Text <> "" Then
                            Dim sDat As String
                            ShowUSelect(sDat, bData)
                            Input.text = sDat
                        End If
                        OldMode = 2
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            ' S to T converts the shown characters with StrConv and rebuilds bData
                            ' from the converted text.
                            Input.Text = StrConv(Input.Text, VbStrConv.TraditionalChinese, &H804)
                            MakeTMem(Input.Text, bData)
                        End If
                        OldMode = 3
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "V"
                        ' As with T to V, the check is on the bytes, not on the text.
                        If bData IsNot Nothing Then
                            If bData.Length > 0 Then
                                bData_V = bData
                                iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                                Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                            End If
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                End Select
            Case 5
                If Input.Text <> "" Then
                    ' bData is replaced by bData_V only when V is chosen again, as when the combo
                    ' changes while V is shown. MakeVMem then rebuilds from the decoded text with
                    ' iUniversal as it stands at that point.
                    If chRB = "V" And bData_V IsNot Nothing Then
                        bData = bData_V
                    End If
                    MakeVMem(Input.Text, bData, iUniversal)
                End If
                Select Case chRB
                    Case "A"
                        If Input.Text <> "" Then
                            Input.Text = CBinA2AStr(bData)
                            blnASCIIMemEstablish = True
                        End If
                        OldMode = 1
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "B"
                        If Input.Text <> "" Then
                            Input.Text = ""
                            Input.Text = CBinA2BinShowStr(bData)
                        End If
                        OldMode = 0
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "U"
                        If Input.Text <> "" Then
                            Dim sDat As String
                            ShowUSelect(sDat, bData)
                            Input.text = sDat
                        End If
                        OldMode = 2
                        Input.ImeMode = Windows.Forms.ImeMode.Disable
                    Case "T"
                        If Input.Text <> "" Then
                            ' V to T renders the bytes with CBinA2TStr and then rebuilds bData
                            ' from that text with MakeTMem; V to S below does the same with the S
                            ' helpers.
                            Input.text = CBinA2TStr(bData)
                            MakeTMem(Input.Text, bData)
                        End If
                        OldMode = 3
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "S"
                        If Input.Text <> "" Then
                            Input.text = CBinA2SStr(bData)
                            MakeSMem(Input.Text, bData)
                        End If
                        OldMode = 4
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                    Case "V"
                        ' A V render from V always decodes bData_V, so the code page can be
                        ' switched again and again over the same bytes. With no bData_V the text
                        ' is left as it was.
                        bData = bData_V
                        iUniversal = iEncodingCode.GetEncodingCode(cmbUniversal.SelectedIndex)
                        If bData IsNot Nothing Then
                            Input.text = Encoding.GetEncoding(iUniversal).GetString(bData)
                        End If
                        OldMode = 5
                        Input.ImeMode = Windows.Forms.ImeMode.NoControl
                End Select
        End Select
    End Sub
#End Region

    Private Sub frmDataReceive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the index raises SelectedIndexChanged, which fills iUniversal before any V
        ' render. V is not checked yet, so nothing is redrawn. Index 23 is the "Japanese
        ' (Shift-JIS)" entry.
        cmbUniversal.SelectedIndex = 23
    End Sub

    Private Sub btnTotalCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTotalCS.Click
        ' Adds every received byte into a UInt64 and keeps the low 8 bits, shown as two hex
        ' digits. Example: bytes F0 and 20 add to 110 hex, which masks to 10 and shows as "10". A
        ' single byte 05 gives Hex "5", padded to "05". An empty array gives "00", and with no
        ' array the box is left unchanged.
        Dim TotalCS As UInt64
        If pReceive.RbData IsNot Nothing Then
            Dim i As Integer
            For i = 0 To pReceive.RbData.Length - 1
                TotalCS = TotalCS + pReceive.RbData(i)
            Next
            ' Masking once after the loop gives the same result as the sum modulo 256, and the
            ' 64-bit total has room for long arrays.
            TotalCS = TotalCS And &HFF
            txtChkSum.Text = Hex(TotalCS).PadLeft(2, "0")
        End If
    End Sub
End Class
