' Handles the form's startup and shutdown, loading a file's bytes into one data row, and switching
' the send display mode. Load stores the current culture's LCID, calls SecLoad when the
' MultiSecAutoLoad setting is on, then creates and shows frmReceive; FormClosing disposes that
' same instance. Import reads every byte of a chosen file and finds the row whose radio button is
' checked in GroupBox3. It appends the bytes as text to that row's text box in GroupBox2, reparses
' the box into the row's bData field and resets the row's editing state. The mode radio buttons
' and the encoding combo each call CheckCZeroFirst, then go to btnContextModeClick when
' blnBinaryContex is True, or to TextContextChange otherwise.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Private Sub frmMultiSection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' frmReceive is created in Load, so closing this form ends the receive window's life as
        ' well.
        frmReceive.Dispose()
    End Sub
    Private Sub frmMultiSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nLCID.iLCID = Globalization.CultureInfo.CurrentCulture.TextInfo.LCID()
        blnMultiSecAutoLoad = My.Settings.MultiSecAutoLoad
        If blnMultiSecAutoLoad Then
            ' SecLoad runs before frmReceive exists, so it runs without that window in place.
            SecLoad()
        End If
        frmReceive = New frmDataReceive
        frmReceive.Show()
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim strImportFilePath As String
        Dim i As Integer
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        strImportFilePath = OpenFileDialog1.FileName
        If System.IO.File.Exists(strImportFilePath) Then
            Try
                Dim bSendData() As Byte
                Using myFileStream As System.IO.FileStream = New System.IO.FileStream(strImportFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim myBinaryReader As System.IO.BinaryReader = New System.IO.BinaryReader(myFileStream)
                ' The array has one slot per file byte. An empty file gives an empty array and the
                ' loop below does not run. A file longer than Integer can hold makes CInt throw,
                ' and the Catch below reports the error.
                bSendData = New Byte(CInt(myFileStream.Length - 1)) {}
                For i = 0 To CInt(myFileStream.Length - 1)
                    bSendData(i) = myBinaryReader.ReadByte()
                Next
                End Using
                ' The exit leaves i at the index of the checked button, which is the row number
                ' used in the rest of this method.
                For i = 0 To 23
                    If CType(GroupBox3.Controls(i), System.Windows.Forms.RadioButton).Checked Then
                        Exit For
                    End If
                Next
                ' When blnBinaryContex is False, btnContextModeClick is called before the imported
                ' text is added.
                If Not blnBinaryContex Then
                    btnContextModeClick()
                End If
                ' The row's text box is control i*3+1+24 of GroupBox2. For example, i = 2 gives
                ' 2*3+1+24 = 31.
                If GroupBox2.Controls(i * 3 + 1 + 24).Text <> "" Then
                    ' Mid$ at position TextLength reads the last character. A space is added only
                    ' when that character is not already one, so the new bytes stay separated from
                    ' the old text.
                    If Mid$(GroupBox2.Controls(i * 3 + 1 + 24).Text, CType(GroupBox2.Controls(i * 3 + 1 + 24), System.Windows.Forms.TextBox).TextLength, 1) <> " " Then
                        CType(GroupBox2.Controls(i * 3 + 1 + 24), System.Windows.Forms.TextBox).AppendText(" ")
                    End If
                End If
                CType(GroupBox2.Controls(i * 3 + 1 + 24), System.Windows.Forms.TextBox).AppendText(CBinA2BinShowStr(bSendData))
                GroupBox2.Controls(i * 3 + 1 + 24).Focus()
                ' i*3+1 selects the row's storage field. For example, i = 2 gives 7, so bData3
                ' gets the whole reparsed box text, old content included.
                Select Case i * 3 + 1
                    Case 1
                        bData1 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 4
                        bData2 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 7
                        bData3 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 10
                        bData4 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 13
                        bData5 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 16
                        bData6 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 19
                        bData7 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 22
                        bData8 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 25
                        bData9 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 28
                        bData10 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 31
                        bData11 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 34
                        bData12 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 37
                        bData13 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 40
                        bData14 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 43
                        bData15 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 46
                        bData16 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 49
                        bData17 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 52
                        bData18 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 55
                        bData19 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 58
                        bData20 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 61
                        bData21 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 64
                        bData22 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                    Case 67
                        bData23 = CBinShowStr2BinA(GroupBox2.Controls(i * 3 + 1 + 24).Text)
                End Select
                ' The caret position is set to the end of the text, the counters are cleared and
                ' insert mode is set, so typing continues after the imported data.
                TextNowPositionC(i) = CType(GroupBox2.Controls(i * 3 + 1 + 24), System.Windows.Forms.TextBox).TextLength
                HexDataCharCountC(i) = 0
                deleteCountC(i) = 0
                blnInsertModeC(i) = True
            Catch myException As Exception
                MsgBox(myException.Message, MsgBoxStyle.Exclamation, "Import")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In WinForms, CheckedChanged fires for the button being cleared as well as the one being set,
    ''' so each mode switch runs this pattern twice.
    ''' </summary>
    Private Sub rbSend_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSend_A.CheckedChanged
        CheckCZeroFirst()
        If blnBinaryContex Then
            btnContextModeClick()
        Else
            TextContextChange()
        End If
    End Sub

    Private Sub rbSend_U_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSend_U.CheckedChanged
        CheckCZeroFirst()
        If blnBinaryContex Then
            btnContextModeClick()
        Else
            TextContextChange()
        End If
    End Sub

    Private Sub rbSend_T_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSend_T.CheckedChanged
        CheckCZeroFirst()
        If blnBinaryContex Then
            btnContextModeClick()
        Else
            TextContextChange()
        End If
    End Sub

    Private Sub rbSend_S_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSend_S.CheckedChanged
        CheckCZeroFirst()
        If blnBinaryContex Then
            btnContextModeClick()
        Else
            TextContextChange()
        End If
    End Sub

    Private Sub rbSend_V_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSend_V.CheckedChanged
        CheckCZeroFirst()
        ' iUniversal is refreshed from the combo on every change, before the branch, so it is
        ' current in both paths.
        iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex)
        If blnBinaryContex Then
            btnContextModeClick()
        ElseIf rbSend_V.Checked Then
            ' blnUniversal is set only when this button is checked and blnBinaryContex is False.
            ' This method never sets it back to False.
            blnUniversal = True
            TextContextChange()
        End If
    End Sub

    Private Sub cmbUniversal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUniversalM.SelectedIndexChanged
        CheckCZeroFirst()
        iUniversal = iEncodingCode.GetEncodingCode(cmbUniversalM.SelectedIndex)
        If blnBinaryContex Then
            btnContextModeClick()
        ElseIf blnUniversal Then
            TextContextChange()
        End If
    End Sub
End Class
