' Handles the main window's controls for a send box (rtxSend) and a receive box (txtReceive), each
' showing bytes in one of six modes picked by radio buttons whose names end in A, B, U, T, S or V.
' The send box's bytes are kept in bData and the receive box's in bData_R; export, both checksums
' and the clear buttons all work on these arrays. Save writes the modes, checkboxes, port indices
' from RSettings, header fields from Heads and the highlight to My.Settings, and writes the send
' text to MainContext.xtx. LoadClick reads all of this back and rebuilds bData from the restored
' text. Key and mouse events go to hex-editing helpers that keep separate position and count state
' for the B and U modes.
Partial Public Class frmBig
    Inherits Form

#Region "UserMade Control and Sub"

#Region "Behind the Designer's curtail"

    ''' <summary>
    ''' Persists every value that LoadClick and frmBig_Load read back. The send box is saved in rich
    ''' text format to MainContext.xtx in the startup folder, and My.Settings.Save comes last so
    ''' that all values are written together.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        blnAutoLoadMain = chkAutoLoadMain.Checked
        My.Settings.AutoLoadMain = blnAutoLoadMain
        My.Settings.iUniversal = iUniversal
        My.Settings.PreTransB = chkPreTransB.Checked
        My.Settings.Remember = chkRemember.Checked
        My.Settings.cmbUniversal = cmbUniversal.ValueMember
        My.Settings.cmbUniversal_R = cmbUniversal_R.ValueMember

        ' Select Case True takes the first send button that is checked; if none of A, B, U, T or S
        ' is checked, the letter saved is V.
        Select Case True
            Case rbSend_A.Checked
                My.Settings.cRbSendMain = "A"c
            Case rbSend_B.Checked
                My.Settings.cRbSendMain = "B"c
            Case rbSend_U.Checked
                My.Settings.cRbSendMain = "U"c
            Case rbSend_T.Checked
                My.Settings.cRbSendMain = "T"c
            Case rbSend_S.Checked
                My.Settings.cRbSendMain = "S"c
            Case Else
                My.Settings.cRbSendMain = "V"c
        End Select

        ' The receive letter is chosen the same way, with V again as the fallback.
        Select Case True
            Case rbReceive_A.Checked
                My.Settings.cRbReceivMain = "A"c
            Case rbReceive_B.Checked
                My.Settings.cRbReceivMain = "B"c
            Case rbReceive_U.Checked
                My.Settings.cRbReceivMain = "U"c
            Case rbReceive_T.Checked
                My.Settings.cRbReceivMain = "T"c
            Case rbReceive_S.Checked
                My.Settings.cRbReceivMain = "S"c
            Case Else
                My.Settings.cRbReceivMain = "V"c
        End Select

        ' The port indices come from RSettings, not from controls on this form; frmBig_Load copies
        ' them back only when AutoLoadMain is set.
        My.Settings.cmbCOMnSelectedIndex2 = RSettings.cmbComnSelectedIndex2
        My.Settings.cmbBaudSelectedIndex2 = RSettings.cmbBaudSelectedIndex2
        My.Settings.cmbParitySelectedIndex2 = RSettings.cmbParitySelectedIndex2
        My.Settings.cmbDataBitsSelectedIndex2 = RSettings.cmbDataBitsSelectedIndex2
        My.Settings.cmbStopBitsSelectedIndex2 = RSettings.cmbStopBitsSelectedIndex2
        My.Settings.cmbHandShakingSelectedIndex2 = RSettings.cmbHandShakingSelectedIndex2

        ' The header fields come from Heads; frmBig_Load restores them only when AutoLoad_HE is
        ' set.
        My.Settings.AutoLoad_HE = Heads.blnAutoLoad_H
        My.Settings.blnAddHead = Heads.blnAddHead
        My.Settings.strHead = Heads.strHead

        My.Settings.hSS = hSS
        My.Settings.hSL = hSL
        My.Settings.hBC = hBC

        rtxSend.SaveFile($"{Application.StartupPath}\MainContext.xtx")
        My.Settings.Save()
    End Sub

    Private Sub chkAutoLoadMain_CheckedChanged(sender As Object, e As EventArgs) _
            Handles chkAutoLoadMain.CheckedChanged
        blnAutoLoadMain = chkAutoLoadMain.Checked
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        LoadClick()
    End Sub

    ''' <summary>
    ''' Restores the saved state into the controls. The send text is loaded first, then the saved
    ''' letter checks its button and rebuilds bData from that text with the matching helper,
    ''' recording a mode number from 0 to 5 in OldMode. For example, a saved 'T' checks rbSend_T,
    ''' calls MakeTMem on the text and sets OldMode to 3.
    ''' </summary>
    Private Sub LoadClick()
        blnAutoLoadMain = My.Settings.AutoLoadMain
        chkAutoLoadMain.Checked = blnAutoLoadMain

        Dim RbSendMain As Char = My.Settings.cRbSendMain
        iUniversal = My.Settings.iUniversal

        chkPreTransB.Checked = My.Settings.PreTransB
        chkRemember.Checked = My.Settings.Remember

        ' If the file is missing, the box keeps its current text and bData is rebuilt from that
        ' text.
        If IO.File.Exists($"{Application.StartupPath}\MainContext.xtx") Then
            rtxSend.LoadFile($"{Application.StartupPath}\MainContext.xtx")
        End If

        ' While blnConvert is False, checking a send button below does not call
        ' HandleSendModeChange, so only bData is rebuilt and the restored text is not converted
        ' again.
        blnConvert = False
        Select Case RbSendMain
            Case "A"c
                rbSend_A.Checked = True
                bData = CStr2ABinA(rtxSend.Text)
                ' ASCII and both hex modes disable the input method editor, while T, S and V set
                ' it to NoControl.
                rtxSend.ImeMode = Windows.Forms.ImeMode.Disable
                OldMode = 0
            Case "B"c
                rbSend_B.Checked = True
                BinShowStrMakeMem(rtxSend.Text, bData)
                rtxSend.ImeMode = Windows.Forms.ImeMode.Disable
                OldMode = 1
            Case "U"c
                rbSend_U.Checked = True
                BinShowStrMakeMem(rtxSend.Text, bData)
                rtxSend.ImeMode = Windows.Forms.ImeMode.Disable
                OldMode = 2
            Case "T"c
                rbSend_T.Checked = True
                MakeTMem(rtxSend.Text, bData)
                rtxSend.ImeMode = Windows.Forms.ImeMode.NoControl
                OldMode = 3
            Case "S"c
                rbSend_S.Checked = True
                MakeSMem(rtxSend.Text, bData)
                rtxSend.ImeMode = Windows.Forms.ImeMode.NoControl
                OldMode = 4
            Case "V"c
                rbSend_V.Checked = True
                MakeVMem(rtxSend.Text, bData, iUniversal)
                rtxSend.ImeMode = Windows.Forms.ImeMode.NoControl
                OldMode = 5
        End Select
        blnConvert = True

        ' Receive buttons are only checked here, but their change handler has no blnConvert guard,
        ' so checking one converts txtReceive from the current bData_R. An unknown letter leaves
        ' the receive buttons as they are.
        Select Case My.Settings.cRbReceivMain
            Case "A"c
                rbReceive_A.Checked = True
            Case "B"c
                rbReceive_B.Checked = True
            Case "U"c
                rbReceive_U.Checked = True
            Case "T"c
                rbReceive_T.Checked = True
            Case "S"c
                rbReceive_S.Checked = True
            Case "V"c
                rbReceive_V.Checked = True
        End Select

        ' The send box is left disabled after loading until Edit_Click enables it.
        rtxSend.Enabled = False

        ' A saved start of zero or less keeps the current hSS, while the length and colour are
        ' always taken from the settings.
        If My.Settings.hSS > 0 Then
            hSS = My.Settings.hSS 'start of selection
        End If

        hSL = My.Settings.hSL 'length of selection
        hBC = My.Settings.hBC 'back color of selection

        rtxSend.SelectionStart = hSS
        rtxSend.SelectionLength = hSL
        rtxSend.SelectionBackColor = hBC


    End Sub

    ''' <summary>
    ''' Lays the controls out against a design size of 1280 by 735. PCenter.X is half the extra
    ''' width and PCenter.Y is all the extra height, each added to a control's design position.
    ''' Every 44.246 pixels of extra width is one step of dNW, which adds 22.123 pixels to each text
    ''' box and 3 characters to iLineCharNo. For example, a width of 1383 gives dNW = 88/44.246 ≈
    ''' 1.99, which rounds to 2, so iLineCharNo is 90 and rtxSend is 634+44 = 678 wide; PCenter.X is
    ''' 51.5, which becomes 52 when assigned.
    ''' </summary>
    Private Sub frmBig_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Dim dNW As Double
        Dim P As Point, PCenter As Point, P2 As Point

        'Form is Resized
        dNW = (Me.Width - 1280 - 15) / 44.246
        iLineCharNo = 84 + Math.Round(dNW) * 3  '3 char incrased
        PCenter.X = (Me.Width - 1280) / 2
        P.X = PCenter.X + 665
        P.Y = 52
        GroupBox2.Location = P
        GroupBox2.Width = 596 + PCenter.X
        GroupBox1.Width = 643 + PCenter.X
        rtxSend.Width = 634 + Math.Round(dNW * 22.123)
        txtReceive.Width = 586 + Math.Round(dNW * 22.123)

        ' Heights use the full extra height: at the design height of 735 the group boxes are 503
        ' high and the text boxes 368.
        PCenter.Y = (Me.Height - 735)
        GroupBox1.Height = Me.Height - 735 + 503
        GroupBox2.Height = Me.Height - 735 + 503
        rtxSend.Height = Me.Height - 735 + 368
        txtReceive.Height = Me.Height - 735 + 368

        P.X = 57 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnImport.Location = P
        P.X = 177 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnExport.Location = P
        P.X = 291 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnSClear.Location = P
        P.X = 409 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnSend.Location = P
        P.X = 529 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnEdit.Location = P
        P.X = 131 + PCenter.X
        P.Y = 462 + PCenter.Y
        chkShowIt.Location = P
        P.X = 257 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnAbout.Location = P
        P.X = 370 + PCenter.X
        P.Y = 454 + PCenter.Y
        btnRClear.Location = P
        P.X = 528 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnOpen.Location = P
        P.X = 661 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnClose.Location = P
        P.X = 318 + PCenter.X
        P.Y = 594 + PCenter.Y
        chkAutoLoadMain.Location = P
        P.X = 151 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnLoad.Location = P
        P.X = 227 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnSave.Location = P
        P.X = 315 + PCenter.X
        P.Y = 655 + PCenter.Y
        chkRemember.Location = P
        P.X = 315 + PCenter.X
        P.Y = 630 + PCenter.Y
        chkPreTransB.Location = P
        P.X = 45 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnHE.Location = P
        P.X = 1049 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnFormat.Location = P
        P.X = 1157 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnExit.Location = P

        P.X = 805 + PCenter.X
        P.Y = 585 + PCenter.Y
        btnTotalCS.Location = P

        P.X = 960 + PCenter.X
        P.Y = 589 + PCenter.Y
        txtChkSum.Location = P

        P.X = 56 + PCenter.X
        P.Y = 629 + PCenter.Y
        btnSenderSum.Location = P

        P.X = 211 + PCenter.X
        P.Y = 635 + PCenter.Y
        txtSenderSum.Location = P

        ' The radio buttons and code-page combos keep their current X and move only vertically, so
        ' a change in width does not shift them.
        P2.X = rbSend_A.Location.X
        P2.Y = PCenter.Y + 420
        rbSend_A.Location = P2

        P2.X = rbSend_B.Location.X
        P2.Y = PCenter.Y + 410
        rbSend_B.Location = P2

        P2.X = rbSend_U.Location.X
        P2.Y = PCenter.Y + 413
        rbSend_U.Location = P2

        P2.X = rbSend_T.Location.X
        P2.Y = PCenter.Y + 413
        rbSend_T.Location = P2

        P2.X = rbSend_S.Location.X
        P2.Y = PCenter.Y + 413
        rbSend_S.Location = P2

        P2.X = rbSend_V.Location.X
        P2.Y = PCenter.Y + 402
        rbSend_V.Location = P2

        P2.X = cmbUniversal.Location.X
        P2.Y = PCenter.Y + 423
        cmbUniversal.Location = P2

        P2.X = rbReceive_A.Location.X
        P2.Y = PCenter.Y + 399
        rbReceive_A.Location = P2

        P2.X = rbReceive_B.Location.X
        P2.Y = PCenter.Y + 416
        rbReceive_B.Location = P2

        P2.X = rbReceive_U.Location.X
        P2.Y = PCenter.Y + 413
        rbReceive_U.Location = P2

        P2.X = rbReceive_T.Location.X
        P2.Y = PCenter.Y + 413
        rbReceive_T.Location = P2

        P2.X = rbReceive_S.Location.X
        P2.Y = PCenter.Y + 413
        rbReceive_S.Location = P2

        P2.X = rbReceive_V.Location.X
        P2.Y = PCenter.Y + 402
        rbReceive_V.Location = P2

        P2.X = cmbUniversal_R.Location.X
        P2.Y = PCenter.Y + 423
        cmbUniversal_R.Location = P2

    End Sub

    ''' <summary>
    ''' Highlights only a non-empty selection. The whole text's back colour is first reset to white
    ''' so that only one highlight remains, then the saved range gets the colour picked in the
    ''' dialog. ColorDialog1.Color is read whichever way the dialog closes.
    ''' </summary>
    Private Sub tsColorButton_Click(sender As Object, e As EventArgs) Handles tsColorButton.Click
        If rtxSend.SelectionLength <> 0 Then
            hSS = rtxSend.SelectionStart
            hSL = rtxSend.SelectionLength
            rtxSend.SelectionStart = 0
            rtxSend.SelectionLength = rtxSend.TextLength
            rtxSend.SelectionBackColor = Color.White
            rtxSend.SelectionStart = hSS
            rtxSend.SelectionLength = hSL
            ColorDialog1.ShowDialog()
            hBC = ColorDialog1.Color
            rtxSend.SelectionBackColor = hBC
        End If
    End Sub

    ''' <summary>
    ''' After a mode conversion, marks again the selection that tsColorButton_Click highlighted,
    ''' now shown in Input as strHilight, and keeps its new start and length in hSS and hSL.
    ''' </summary>
    Private Sub MakeHilight(ByRef Input As Object, ByVal strHilight As String)
        If String.IsNullOrEmpty(strHilight) Then Exit Sub
        ' InStr is 1-based and returns 0 when the text is not found, so subtracting 1 gives the
        ' 0-based start or -1. Only the first occurrence is marked. Input is a late-bound Object,
        ' so it must have Text and the selection members.
        Dim iFound As Integer = InStr(Input.Text, strHilight) - 1
        If iFound < 0 Then Exit Sub
        hSS = iFound
        hSL = strHilight.Length
        Input.SelectionStart = hSS
        Input.SelectionLength = hSL
        Input.SelectionBackColor = hBC
    End Sub

    ''' <summary>
    ''' Formatting runs only when the help dialog returns OK.
    ''' </summary>
    Private Sub btnFormat_Click(sender As Object, e As EventArgs) Handles btnFormat.Click
        Dim D1 As New DialogHelp
        If D1.ShowDialog() = DialogResult.OK Then
            DoFormat()
        End If
    End Sub

    ''' <summary>
    ''' Only the two hex modes are reformatted; any other mode leaves the text as it is.
    ''' </summary>
    Private Sub DoFormat()
        If rbSend_B.Checked Or rbSend_U.Checked Then
            ScanBinFormatRight(rtxSend)
        End If
    End Sub

    Private Sub btnHE_Click(sender As Object, e As EventArgs) Handles btnHE.Click
        Dim Frm As Form = New frmHead()
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The file's name decides the format, not the chosen filter: a name ending in .txt in any case
    ''' saves the box's plain text, and any other name writes the raw bytes of bData.
    ''' </summary>
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim path As String
        Dim fs As System.IO.FileStream

        SaveFileDialog1.DefaultExt = "TXT"
        SaveFileDialog1.Filter = "Text *.txt | *.txt | Binary *.bin | *.bin"
        SaveFileDialog1.AddExtension = False
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        path = SaveFileDialog1.FileName
        If String.IsNullOrEmpty(path) Then Exit Sub

        ' Reversing the lower-cased path turns an ending of '.txt' into the prefix 'txt.', so
        ' InStr returns 1 only for that ending; for example, 'a.TXT' becomes 'txt.a' and matches.
        If InStr(StrReverse(LCase(path)), "txt.") = 1 Then
            'text file
            Try
                rtxSend.SaveFile(path, RichTextBoxStreamType.TextTextOleObjs)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Export!")
            End Try
        Else
            'binary file
            Try
                fs = New IO.FileStream(path, IO.FileMode.OpenOrCreate, IO.FileAccess.Write)
                ' If bData is Nothing, the exception is caught below and shown as a message, and
                ' the file is left as it was. A longer file is cut to the new data.
                fs.Write(bData, 0, bData.Length)
                fs.SetLength(bData.Length)
                fs.Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Export!")
            End Try
        End If
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Edit_Click()
    End Sub

    ''' <summary>
    ''' blnEdit Xor True flips the flag. The send box can be edited only while the flag is True, and
    ''' the button's colour and caption show which state it is in.
    ''' </summary>
    Private Sub Edit_Click()
        blnEdit = blnEdit Xor True
        If blnEdit = True Then
            btnEdit.BackColor = Color.Red
            btnEdit.Text = "Edit Done"
            rtxSend.Enabled = True
        Else
            btnEdit.BackColor = Color.SeaGreen
            btnEdit.Text = "Sender Edit"
            rtxSend.Enabled = False
        End If
    End Sub

    Private Sub 參數設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles 參數設定ToolStripMenuItem.Click
        Dim Frm As Form = New frmSetting2()
        Frm.ShowDialog()
    End Sub

    Private Sub AAboutToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles AAboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) _
            Handles HelpToolStripMenuItem.Click
        Dim Frm As Form = New frmHelp()
        Frm.ShowDialog()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' The Close call is wrapped so that a port error is reported and the form is still
        ' closed.
        Try
            SerialPort1.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Notice!")
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Computes the received data's checksum: each byte is added into a ULong and only the low 8
    ''' bits are kept, shown as two hex digits. For bytes 0xF0 and 0x20 the sum is 0x110, which
    ''' masks to 0x10 and shows as '10'. A Nothing bData_R leaves the box unchanged, while an empty
    ''' array shows '00'.
    ''' </summary>
    Private Sub btnTotalCS_Click(sender As Object, e As EventArgs) Handles btnTotalCS.Click
        Dim dataSum As ULong
        Dim iCnt As Integer

        If Not txtReceive.Text Is Nothing And Not bData_R Is Nothing Then
            For iCnt = 0 To bData_R.Length - 1
                dataSum += bData_R(iCnt)
            Next
            dataSum = dataSum And &HFF
            txtChkSum.Text = Hex(dataSum).PadLeft(2, "0"c)
        End If
    End Sub

    ''' <summary>
    ''' Computes the same 8-bit sum over bData for the send side, with the same results for Nothing
    ''' and empty arrays.
    ''' </summary>
    Private Sub btnSenderSum_Click(sender As Object, e As EventArgs) Handles btnSenderSum.Click
        Dim dataSum As ULong
        Dim iCnt As Integer

        If Not rtxSend.Text Is Nothing And Not bData Is Nothing Then
            For iCnt = 0 To bData.Length - 1
                dataSum += bData(iCnt)
            Next
            dataSum = dataSum And &HFF
            txtSenderSum.Text = Hex(dataSum).PadLeft(2, "0"c)
        End If
    End Sub

    Private Sub frmBig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 23 is "Japanese (Shift-JIS)", the starting code page of the other windows too.
        cmbUniversal.SelectedIndex = 23
        cmbUniversal_R.SelectedIndex = 23
        ' Header settings are restored under their own flag, whether or not AutoLoadMain is set.
        If My.Settings.AutoLoad_HE Then
            Heads.blnAutoLoad_H = True
            Heads.blnAddHead = My.Settings.blnAddHead
            Heads.strHead = My.Settings.strHead
        End If
        If My.Settings.AutoLoadMain Then
            LoadClick()
            ' The port indices are put into RSettings after LoadClick has run; they are not
            ' applied to a port here.
            RSettings.cmbComnSelectedIndex2 = My.Settings.cmbCOMnSelectedIndex2
            RSettings.cmbBaudSelectedIndex2 = My.Settings.cmbBaudSelectedIndex2
            RSettings.cmbParitySelectedIndex2 = My.Settings.cmbParitySelectedIndex2
            RSettings.cmbDataBitsSelectedIndex2 = My.Settings.cmbDataBitsSelectedIndex2
            RSettings.cmbStopBitsSelectedIndex2 = My.Settings.cmbStopBitsSelectedIndex2
            RSettings.cmbHandShakingSelectedIndex2 = My.Settings.cmbHandShakingSelectedIndex2
        End If
    End Sub

    Private Sub frmBig_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The port is closed only when it is open, and unlike btnExit_Click this call has no error
        ' handler around it.
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each send button converts the send box to its mode, the letter that ends its name. Only the
    ''' button being checked converts, not the one being cleared, and not while LoadClick restores
    ''' a box that is already in its mode.
    ''' </summary>
    Private Sub rbSend_CheckedChanged(sender As Object, e As EventArgs) Handles rbSend_A.CheckedChanged, _
            rbSend_B.CheckedChanged, rbSend_U.CheckedChanged, rbSend_T.CheckedChanged, rbSend_S.CheckedChanged, rbSend_V.CheckedChanged
        ' sender is an Object, so Checked and Name are late-bound; Strings.Right takes the last
        ' letter of the name, so 'rbSend_T' gives 'T'.
        If sender.Checked And blnConvert Then
            HandleSendModeChange(Strings.Right(sender.Name, 1))
        End If
    End Sub

    Private Sub cmbUniversal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUniversal.SelectedIndexChanged
        ' A change of code page converts the send box again only while V mode is shown.
        If rbSend_V.Checked Then
            HandleSendModeChange("V"c)
        End If
    End Sub

    ''' <summary>
    ''' The receive buttons convert the receive box over bData_R in the same way.
    ''' </summary>
    Private Sub rbReceive_CheckedChanged(sender As Object, e As EventArgs) Handles rbReceive_A.CheckedChanged, _
            rbReceive_B.CheckedChanged, rbReceive_U.CheckedChanged, rbReceive_T.CheckedChanged, rbReceive_S.CheckedChanged, rbReceive_V.CheckedChanged
        ' There is no blnConvert guard on the receive side, so every check of a receive button
        ' converts txtReceive, including the checks made by LoadClick.
        If sender.Checked Then
            ShowModeConvertor(txtReceive, Strings.Right(sender.Name, 1), bData_R, bData_VR, String_TR, String_SR, False, blnASCIIMemEstablish_R, OldMode_R)
        End If
    End Sub

    Private Sub cmbUniversal_R_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUniversal_R.SelectedIndexChanged
        ' A change of code page converts the receive box again only while its V mode is shown.
        If rbReceive_V.Checked Then
            ShowModeConvertor(txtReceive, "V"c, bData_R, bData_VR, String_TR, String_SR, False, blnASCIIMemEstablish_R, OldMode_R)
        End If
    End Sub

    ''' <summary>
    ''' The binary and Unicode modes edit hex pairs, iLineCharNo characters a line, each with its
    ''' own position, count, delete and insert state. ASCII mode keeps bData in step with the keys.
    ''' </summary>
    Private Sub rtxSend_KeyDown(sender As Object, e As KeyEventArgs) Handles rtxSend.KeyDown
        ' blnCtrl tracks whether Ctrl is held between KeyDown and KeyUp, because a paste is
        ' detected from the V key's own event.
        If e.KeyCode = Keys.ControlKey Then blnCtrl = True
        If rbSend_B.Checked Then
            ' In binary mode, Ctrl+V is only flagged here and the pasted text is handled in KeyUp
            ' by HexData_CharPasteUp; every other key goes to HexDataChar_KeyDown with the B-mode
            ' state.
            If blnCtrl And e.KeyCode = Keys.V Then
                blnBUCtrlV = True
            Else
                HexDataChar_KeyDown(TextNowPosition, HexDataCharCount, deleteCount, blnInsertMode, rtxSend, e.KeyCode, e.KeyValue, iLineCharNo)
            End If
        ElseIf rbSend_U.Checked Then
            If blnCtrl And e.KeyCode = Keys.V Then
                blnBUCtrlV = True
            Else
                ' Unicode mode follows the same path but with its own _U position, count, delete
                ' and insert state.
                HexDataChar_KeyDown(TextNowPosition_U, HexDataCharCount_U, deleteCount_U, blnInsertMode_U, rtxSend, e.KeyCode, e.KeyValue, iLineCharNo)
            End If
        ElseIf rbSend_A.Checked Then
            If blnCtrl And e.KeyCode = Keys.V Then
                blnACtrlV = True
            ElseIf e.KeyCode = Keys.Insert Then
                blnASCIIInsert = Not blnASCIIInsert
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each typed character goes to the handler of the current mode; in T, S and V modes nothing is
    ''' done here.
    ''' </summary>
    Private Sub rtxSend_KeyPress(sender As Object, e As KeyPressEventArgs) Handles rtxSend.KeyPress
        If rbSend_B.Checked Then
            HexDataChar_KeyPress(rtxSend, e, TextNowPosition, HexDataCharCount, blnHasNeedAppendSpace)
        ElseIf rbSend_U.Checked Then
            HexDataChar_KeyPress(rtxSend, e, TextNowPosition_U, HexDataCharCount_U, blnHasNeedAppendSpace_U)
        ElseIf rbSend_A.Checked Then
            ' KeyPress fires before the box inserts the character, so SelectionStart is still the
            ' position where the character will land.
            MakeOneAMem(rtxSend, e.KeyChar, rtxSend.SelectionStart, blnASCIIInsert, bData, blnASCIIMemEstablish)
        End If
    End Sub

    Private Sub rtxSend_KeyUp(sender As Object, e As KeyEventArgs) Handles rtxSend.KeyUp
        ' Ctrl is cleared first so that a later V key is no longer taken as a paste.
        If e.KeyCode = Keys.ControlKey Then blnCtrl = False
        If rbSend_B.Checked Then
            If blnBUCtrlV Then
                HexData_CharPasteUp(TextNowPosition, HexDataCharCount, blnInsertMode, rtxSend)
                blnBUCtrlV = False
            Else
                HexDataChar_KeyUp(rtxSend, e.KeyCode, e.KeyValue, TextNowPosition, HexDataCharCount, blnInsertMode, blnNeedInsertSpaceBehind, blnNeedInsertSpaceBefore, blnInsertNum)
                ' When nKeyDown records two or more key-downs and the key was in the middle of the
                ' text, the hex text to the right is scanned again.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then HexData_CharScanToRight(rtxSend)
            End If
        ElseIf rbSend_U.Checked Then
            If blnBUCtrlV Then
                HexData_CharPasteUp(TextNowPosition_U, HexDataCharCount_U, blnInsertMode_U, rtxSend)
                blnBUCtrlV = False
            Else
                HexDataChar_KeyUp(rtxSend, e.KeyCode, e.KeyValue, TextNowPosition_U, HexDataCharCount_U, blnInsertMode_U, blnNeedInsertSpaceBehind_U, blnNeedInsertSpaceBefore_U, blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then HexData_CharScanToRight(rtxSend)
            End If
        ElseIf rbSend_A.Checked And blnACtrlV Then
            MakeACtrlVMem(rtxSend, rtxSend.SelectionStart, blnASCIIInsert, bData, blnASCIIMemEstablish)
            blnACtrlV = False
        End If
    End Sub

    ''' <summary>
    ''' A click moves the caret, so the hex-mode position and count are updated from the new caret;
    ''' ASCII mode reads SelectionStart directly when typing.
    ''' </summary>
    Private Sub rtxSend_MouseDown(sender As Object, e As MouseEventArgs) Handles rtxSend.MouseDown
        If rbSend_B.Checked Then
            MousePositioned(TextNowPosition, HexDataCharCount, rtxSend)
        ElseIf rbSend_U.Checked Then
            MousePositioned(TextNowPosition_U, HexDataCharCount_U, rtxSend)
        End If
    End Sub

    ''' <summary>
    ''' Clearing resets the send bytes, the V bytes, the ASCII flag and both hex modes' position and
    ''' count; the delete counts and insert modes keep their values.
    ''' </summary>
    Private Sub btnSClear_Click(sender As Object, e As EventArgs) Handles btnSClear.Click
        rtxSend.Clear()
        bData = Nothing
        bData_V = Nothing
        blnASCIIMemEstablish = False
        TextNowPosition = 0
        HexDataCharCount = 0
        TextNowPosition_U = 0
        HexDataCharCount_U = 0
    End Sub

    ''' <summary>
    ''' Only the receive text and bData_R are cleared; bData_VR, String_TR and String_SR keep their
    ''' values.
    ''' </summary>
    Private Sub btnRClear_Click(sender As Object, e As EventArgs) Handles btnRClear.Click
        txtReceive.Text = ""
        bData_R = Nothing
    End Sub

    ''' <summary>
    ''' The file's bytes replace the send box, shown in binary; typing goes on at the end.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If Not IO.File.Exists(OpenFileDialog1.FileName) Then Exit Sub
        Try
            ' B is checked before the file is read, so any conversion made by its change handler
            ' is then overwritten by the file's bytes and text.
            rbSend_B.Checked = True
            bData = IO.File.ReadAllBytes(OpenFileDialog1.FileName)
            rtxSend.Text = CBinA2BinShowStr(bData)
            ' The caret state is set to the end of the text, with the count and delete count at
            ' zero and insert mode on.
            TextNowPosition = rtxSend.TextLength
            HexDataCharCount = 0
            deleteCount = 0
            blnInsertMode = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Import")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            ' The button colours change only after Close succeeds; on an error both keep their
            ' current colours.
            SerialPort1.Close()
            btnClose.BackColor = Color.OrangeRed
            btnOpen.BackColor = NormalBackColor
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Attention!")
        End Try
    End Sub

    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click
        AboutBox1.ShowDialog()
    End Sub

#End Region

#Region "Intercact"

    Delegate Sub ChangeRVModeDG()
#End Region

#End Region

End Class
