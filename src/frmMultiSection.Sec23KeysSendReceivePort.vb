' Handles keyboard editing in the Sec23Context and Sec23End boxes, sends the sections of GroupBox2
' over SerialPort1, and moves received bytes into the receive window. Each box's key events run as
' KeyDown, KeyPress, then KeyUp. Its editing state sits in arrays at index 22, and binary mode or
' the U or A send button picks which set is used; a paste noted in KeyDown is carried out in
' KeyUp. DoSend builds each section from three boxes, writes it, and waits on Timer1 between
' writes. DataReceived runs ChangeRVMode and ShowReceiveWindow on the form's thread, then starts a
' thread that runs SafeReceive, which hands the bytes to AppendSafeReceive.
Imports System.Threading

Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter goes to DataEnter first in every mode. In binary and U mode, Ctrl+V only sets
    ''' blnCUBCtrlV(22) so that KeyUp runs the paste, and Enter is then suppressed so no KeyPress
    ''' follows it. Other keys go to OneLineHexDataChar_KeyDown with the C arrays in binary mode or
    ''' the C_U arrays in U mode.
    ''' </summary>
    Private Sub Sec23Context_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec23Context.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            DataEnter(Sec23Context, 23)
        End If
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                blnCUBCtrlV(22) = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(TextNowPositionC(22), HexDataCharCountC(22), deleteCountC(22), blnInsertModeC(22), Sec23Context, e.KeyCode, e.KeyValue)
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    blnCUBCtrlV(22) = True
                    Exit Sub
                End If
                If e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
                OneLineHexDataChar_KeyDown(TextNowPositionC_U(22), HexDataCharCountC_U(22), deleteCountC_U(22), blnInsertModeC_U(22), Sec23Context, e.KeyCode, e.KeyValue)
            ElseIf rbSend_A.Checked = True Then
                ' A press of the Ctrl key itself, whatever key follows, sets blnCACtrlV(22); the
                ' next KeyUp then rebuilds bData23 from the whole text. Insert flips
                ' blnInsertModeC_A(22), and every other key in A mode goes to the text box
                ' unhandled.
                If e.KeyCode = Keys.ControlKey Then
                    blnCACtrlV(22) = True
                    Exit Sub
                End If
                If e.KeyCode = Keys.Insert Then
                    blnInsertModeC_A(22) = Not blnInsertModeC_A(22)
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same state set as KeyDown. In A mode each typed character goes to MakeOneAMem with
    ''' the caret position, bData23 and the memory flag for this box.
    ''' </summary>
    Private Sub Sec23Context_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec23Context.KeyPress
        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec23Context, e, TextNowPositionC(22), HexDataCharCountC(22), blnHasNeedAppendSpaceC(22))
        ElseIf rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec23Context, e, TextNowPositionC_U(22), HexDataCharCountC_U(22), blnHasNeedAppendSpaceC_U(22))
        ElseIf rbSend_A.Checked = True Then
            MakeOneAMem(Sec23Context, e.KeyChar, Sec23Context.SelectionStart, blnInsertModeC(22), bData23, blnASCIIMemEstablish(22))
        End If
    End Sub
    ''' <summary>
    ''' A paste flagged in KeyDown is handled here by HexData_CharPasteUp, and the flag is cleared
    ''' so the next key goes through HexDataChar_KeyUp. Row 1 of the space flag arrays is used with
    ''' this box and row 2 with Sec23End. After an ordinary key, HexData_CharScanToRight runs when
    ''' nKeyDown.iKeyDown is 2 or more and nKeyDown.bKeyInMiddle is set.
    ''' </summary>
    Private Sub Sec23Context_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec23Context.KeyUp
        If blnBinaryContex = True Then
            If blnCUBCtrlV(22) = True Then
                HexData_CharPasteUp(TextNowPositionC(22), HexDataCharCountC(22), blnInsertModeC(22), Sec23Context)
                blnCUBCtrlV(22) = False
            Else
                HexDataChar_KeyUp(Sec23Context, e.KeyCode, e.KeyValue, TextNowPositionC(22), HexDataCharCountC(22), blnInsertModeC(22), blnNeedInsertSpaceBehind(1, 22), blnNeedInsertSpaceBefore(1, 22), blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then
                    HexData_CharScanToRight(Sec23Context)
                End If
            End If
        Else
            If rbSend_U.Checked = True Then
                If blnCUBCtrlV(22) = True Then
                    HexData_CharPasteUp(TextNowPositionC_U(22), HexDataCharCountC_U(22), blnInsertModeC_U(22), Sec23Context)
                    blnCUBCtrlV(22) = False
                Else
                    HexDataChar_KeyUp(Sec23Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(22), HexDataCharCountC_U(22), blnInsertModeC_U(22), blnNeedInsertSpaceBehind_U(1, 22), blnNeedInsertSpaceBefore_U(1, 22), blnInsertNum)
                    If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle = True Then
                        HexData_CharScanToRight(Sec23Context)
                    End If
                End If
                ' U mode ends here, so the A branch below runs only when U is not selected.
                Exit Sub
            End If
            If rbSend_A.Checked = True Then
                If blnCACtrlV(22) = True Then
                    blnCACtrlV(22) = False
                    MakeACtrlVMem(Sec23Context, Sec23Context.SelectionStart, blnInsertModeC(22), bData23, blnASCIIMemEstablish(22))
                    ' The text is tested in a fixed order: the first of isTraditional,
                    ' isSimplified and isASCII that accepts its own conversion of the text
                    ' supplies bData23 and selects T or S, while ASCII keeps A. If none accepts,
                    ' the U conversion is stored and rbSend_U is selected, so later keys in this
                    ' box take the U branches.
                    Select Case isTraditional(CStr2TBinA(Sec23Context.Text))
                        Case True
                            bData23 = CStr2TBinA(Sec23Context.Text)
                            rbSend_T.Checked = True
                        Case Is = False
                            Select Case isSimplified(CStr2SBinA(Sec23Context.Text))
                                Case True
                                    bData23 = CStr2SBinA(Sec23Context.Text)
                                    rbSend_S.Checked = True
                                Case Is = False
                                    Select Case isASCII(CStr2ABinA(Sec23Context.Text))
                                        Case True
                                            bData23 = CStr2ABinA(Sec23Context.Text)
                                        Case Is = False
                                            bData23 = CStr2UBinA(Sec23Context.Text)
                                            rbSend_U.Checked = True
                                    End Select
                            End Select
                    End Select
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same Enter and hex routing as Sec23Context, but with the E arrays. Ctrl+V empties the system
    ''' clipboard for every application and returns, so it never reaches OneLineHexDataChar_KeyDown.
    ''' Outside binary and U mode no key is handled.
    ''' </summary>
    Private Sub Sec23End_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec23End.KeyDown
        If blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(TextNowPositionE(22), HexDataCharCountE(22), deleteCountE(22), blnInsertModeE(22), Sec23End, e.KeyCode, e.KeyValue)
        Else
            If rbSend_U.Checked = True Then
                If My.Computer.Keyboard.CtrlKeyDown = True And e.KeyCode = Keys.V Then
                    My.Computer.Clipboard.Clear()
                    Exit Sub
                End If
                If e.KeyCode = Keys.Enter Then
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
                OneLineHexDataChar_KeyDown(TextNowPositionE_U(22), HexDataCharCountE_U(22), deleteCountE_U(22), blnInsertModeE_U(22), Sec23End, e.KeyCode, e.KeyValue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only binary and U mode edit Sec23End as hex; in other modes typed characters reach the box
    ''' unchanged.
    ''' </summary>
    Private Sub Sec23End_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec23End.KeyPress
        If blnBinaryContex = True Then
            HexDataChar_KeyPress(Sec23End, e, TextNowPositionE(22), HexDataCharCountE(22), blnHasNeedAppendSpaceE(22))
        Else
            If rbSend_U.Checked = True Then
                HexDataChar_KeyPress(Sec23End, e, TextNowPositionE_U(22), HexDataCharCountE_U(22), blnHasNeedAppendSpaceE_U(22))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses row 2 of the space flag arrays; unlike Sec23Context there is no paste step and no scan
    ''' to the right.
    ''' </summary>
    Private Sub Sec23End_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec23End.KeyUp
        If blnBinaryContex = True Then
            HexDataChar_KeyUp(Sec23End, e.KeyCode, e.KeyValue, TextNowPositionE(22), HexDataCharCountE(22), blnInsertModeE(22), blnNeedInsertSpaceBehind(2, 22), blnNeedInsertSpaceBefore(2, 22), blnInsertNum)
        Else
            If rbSend_U.Checked = True Then
                HexDataChar_KeyUp(Sec23End, e.KeyCode, e.KeyValue, TextNowPositionE_U(22), HexDataCharCountE_U(22), blnInsertModeE_U(22), blnNeedInsertSpaceBehind_U(2, 22), blnNeedInsertSpaceBefore_U(2, 22), blnInsertNum)
            End If
        End If
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        DoSend()
    End Sub
    ''' <summary>
    ''' When SerialPort1 is closed, only a message is shown. Otherwise DoSend counts the sections to
    ''' send and calls btnContextModeClick when blnBinaryContex is False. For each section it joins
    ''' the bytes of boxes nSection, nSection + 1 and nSection + 2 into bData, writes them in one
    ''' call, and waits the delay before the next section.
    ''' </summary>
    Private Sub DoSend()
        Dim bData() As Byte = Nothing
        Dim bDataSec As Byte() = Nothing
        Dim bDataLen As Integer
        Dim nSection As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        If SerialPort1.IsOpen = True Then
            ' Scans the body boxes at indexes 25, 28, ... 91 and stops at the first empty one; if
            ' none is empty, i ends at 94 after the loop. Either way i then moves back one section.
            For i = 25 To 91 Step 3
                If GroupBox2.Controls(i).Text = "" Then
                    Exit For
                End If
            Next
            ' Example: with 25 and 28 filled and 31 empty, the scan stops at 31, so i becomes 28
            ' and the sections starting at 24 and 27 are sent. An empty 25 gives i = 22 and
            ' nothing is sent. With none empty, i becomes 91 and 23 sections, 24 to 90, are sent.
            i = i - 3
            ' The value becomes Timer1.Interval in milliseconds. 0, and text that is not a whole
            ' number of 0 or more, mean no delay.
            If Not Integer.TryParse(txtMicroSec.Text, iMicroSec) OrElse iMicroSec < 0 Then
                iMicroSec = 0
            End If
            If blnBinaryContex = False Then
                btnContextModeClick()
            End If
            If i > 0 Then
                For nSection = 24 To i - 1 Step 3
                    ' k restarts at 0 and bDataSec becomes a zero-length array, so bData is cut to
                    ' just this section's first box and the previous section's bytes are dropped.
                    ' With that box empty, bData becomes zero-length rather than Nothing.
                    k = 0
                    ReDim bDataSec(-1)
                    If GroupBox2.Controls(nSection).Text <> "" Then
                        bDataSec = CBinShowStr2BinA(GroupBox2.Controls(nSection).Text)
                    End If
                    If bDataSec IsNot Nothing Then
                        ReDim Preserve bData(k + bDataSec.Length - 1)
                        For j = 0 To bDataSec.Length - 1
                            bData(k + j) = bDataSec(j)
                        Next
                    End If
                    If bData IsNot Nothing Then
                        k = bData.Length
                    End If
                    ' In binary mode the middle box's text is converted. An empty middle box ends
                    ' DoSend before this section is written, which also skips the Timer1.Enabled =
                    ' False at the end.
                    If blnBinaryContex = True Then
                        If GroupBox2.Controls(nSection + 1).Text <> "" Then
                            bDataSec = CBinShowStr2BinA(GroupBox2.Controls(nSection + 1).Text)
                            bDataLen = bDataSec.Length
                        Else
                            bDataLen = 0
                            Exit Sub
                        End If
                    Else
                        ' Otherwise the stored array is chosen by control index: 1 maps to bData1,
                        ' 4 to bData2, and so on in steps of 3 up to 67 for bData23. A Nothing
                        ' array ends DoSend like an empty box.
                        Select Case nSection + 1
                            Case 1
                                bDataSec = bData1
                            Case 4
                                bDataSec = bData2
                            Case 7
                                bDataSec = bData3
                            Case 10
                                bDataSec = bData4
                            Case 13
                                bDataSec = bData5
                            Case 16
                                bDataSec = bData6
                            Case 19
                                bDataSec = bData7
                            Case 22
                                bDataSec = bData8
                            Case 25
                                bDataSec = bData9
                            Case 28
                                bDataSec = bData10
                            Case 31
                                bDataSec = bData11
                            Case 34
                                bDataSec = bData12
                            Case 37
                                bDataSec = bData13
                            Case 40
                                bDataSec = bData14
                            Case 43
                                bDataSec = bData15
                            Case 46
                                bDataSec = bData16
                            Case 49
                                bDataSec = bData17
                            Case 52
                                bDataSec = bData18
                            Case 55
                                bDataSec = bData19
                            Case 58
                                bDataSec = bData20
                            Case 61
                                bDataSec = bData21
                            Case 64
                                bDataSec = bData22
                            Case 67
                                bDataSec = bData23
                        End Select
                        If bDataSec IsNot Nothing Then
                            bDataLen = bDataSec.Length
                        Else
                            bDataLen = 0
                            Exit Sub
                        End If
                    End If
                    ' Appends the middle bytes at k. Example: a 2-byte first box and a 3-byte
                    ' middle fill indexes 0–1, then 2–4, and k becomes 5 for the last box.
                    ReDim Preserve bData(k + bDataLen - 1)
                    For j = 0 To bDataLen - 1
                        bData(k + j) = bDataSec(j)
                    Next
                    k = bData.Length
                    ReDim bDataSec(-1)
                    ' The last box is appended only when it has text.
                    If GroupBox2.Controls(nSection + 2).Text <> "" Then
                        bDataSec = CBinShowStr2BinA(GroupBox2.Controls(nSection + 2).Text)
                        ReDim Preserve bData(k + bDataSec.Length - 1)
                        For j = 0 To bDataSec.Length - 1
                            bData(k + j) = bDataSec(j)
                        Next
                    End If
                    ' A failed write is reported, but the loop still waits the delay and goes on
                    ' to the next section.
                    Try
                        SerialPort1.Write(bData, 0, bData.Length)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
                    End Try
                    ' Zero or an empty delay box sets the flag at once, so the wait below is
                    ' skipped. Otherwise Timer1 restarts with the new interval, for example 500 ms
                    ' for 500, and Timer1_Tick ends the wait.
                    If iMicroSec = 0 Or txtMicroSec.Text = "" Then
                        blnTimer1Tick = True
                    Else
                        Timer1.Stop()
                        blnTimer1Tick = False
                        Timer1.Interval = iMicroSec
                        Timer1.Enabled = True
                        Timer1.Start()
                    End If
                    ' Application.DoEvents keeps handling window messages, Timer1's tick among
                    ' them, while this loop spins. The form stays usable during the delay, and
                    ' other handlers can run before DoSend resumes.
                    While blnTimer1Tick = False
                        Application.DoEvents()
                    End While
                Next
            End If
        Else
            MsgBox("RS-232 Port Not Open!", MsgBoxStyle.Exclamation, "Error!")
        End If
        ' On the exits that reach this line, Timer1 is left disabled.
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Ends the current wait in DoSend and disables the timer, so it fires once per section.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        blnTimer1Tick = True
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Called from the receive thread. There it calls itself again on frmReceive's thread through
    ''' Invoke, which waits for that call to finish, and a Nothing buffer is dropped. On that thread
    ''' it selects rbReceive_B, adds the bytes to pReceive.RbData, and appends their display text to
    ''' txtReceive.
    ''' </summary>
    Private Sub AppendSafeReceive(ByVal Buffer() As Byte)
        If frmReceive.txtReceive.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf AppendSafeReceive)
            If Buffer IsNot Nothing Then
                frmReceive.Invoke(d, New Object() {Buffer})
            End If
        Else
            If frmReceive.rbReceive_B.Checked = False Then frmReceive.rbReceive_B.Checked = True
            BinAMakeMemAppend(Buffer, pReceive.RbData)
            Dim bDataStr As String = frmReceive.txtReceive.Text & CBinA2BinShowStr(Buffer)
            ' The shown text is capped at 32766 characters and keeps the newest ones; once
            ' trimmed, RbData is rebuilt from the kept text by BinShowStrMakeMem. Example: 32800
            ' characters give a Mid start of 35, keeping characters 35 to 32800.
            If bDataStr.Length > 32766 Then
                bDataStr = Mid(bDataStr, bDataStr.Length - 32766 + 1, 32766)
                BinShowStrMakeMem(bDataStr, pReceive.RbData)
            End If
            frmReceive.txtReceive.Text = bDataStr
        End If
    End Sub
    ''' <summary>
    ''' Runs on the form's thread from SerialPort1_DataReceived. When V is the chosen send mode and
    ''' the display is not binary, it calls btnContextModeClick before the received data is
    ''' appended.
    ''' </summary>
    Private Sub ChangeRVMode()
        If blnBinaryContex = False And rbSend_V.Checked = True Then
            btnContextModeClick()
        End If
    End Sub

    Private Sub SafeReceive()
        ' Reads only what is buffered at this moment, and keeps the bytes that Read gives. With
        ' nothing buffered the array is empty and a zero-length read is made. One reader thread at
        ' a time reads and appends, so blocks keep their order.
        SyncLock SerialPort1
            Dim nBytes As Integer = SerialPort1.BytesToRead
            Dim buffer(nBytes - 1) As Byte 'setup array large enough'
            ReDim Preserve buffer(SerialPort1.Read(buffer, 0, nBytes) - 1)
            AppendSafeReceive(buffer)
        End SyncLock
    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a thread other than the form's, so form work goes through
    ''' Invoke, which waits for each call to finish. Each event starts a new thread for SafeReceive,
    ''' and AppendThread holds only the latest one; SafeReceive's SyncLock makes these threads read
    ''' one after another.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim d As New ChangeRVModeDG(AddressOf ChangeRVMode)
        Invoke(d)
        ' A Data Receive window that the user closed is opened again for the data.
        Invoke(New BringToFrontCallback(AddressOf ShowReceiveWindow))
        AppendThread = New Threading.Thread(AddressOf SafeReceive)
        AppendThread.Start()
    End Sub

    ''' <summary>
    ''' A hidden or closed window is replaced by a new frmDataReceive, and frmReceive then refers to
    ''' it, so later appends go to the new window's text box.
    ''' </summary>
    Private Sub ShowReceiveWindow()
        If frmReceive.Visible = False Then
            frmReceive = New frmDataReceive
            frmReceive.Show()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a closed port. Each setting comes from a selected index in RSettings, and an
    ''' index with no matching Case leaves that property as it was.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If Not SerialPort1.IsOpen Then
            Try
            ' Index 0 gives COM1, and index 2 gives COM3.
            SerialPort1.PortName = "COM" & CStr(RSettings.cmbComnSelectedIndex + 1)
            ' The list is not in numeric order: 0 to 7 step down from 9600 to 1200, 8 to 12 climb
            ' from 19200, 13 to 19 are the low rates from 50, and 20 takes
            ' RSettings.intDefineSelf.
            Select Case RSettings.cmbBaudSelectedIndex
                Case 0
                    SerialPort1.BaudRate = 9600
                Case 1
                    SerialPort1.BaudRate = 7200
                Case 2
                    SerialPort1.BaudRate = 4800
                Case 3
                    SerialPort1.BaudRate = 3600
                Case 4
                    SerialPort1.BaudRate = 2400
                Case 5
                    SerialPort1.BaudRate = 2000
                Case 6
                    SerialPort1.BaudRate = 1800
                Case 7
                    SerialPort1.BaudRate = 1200
                Case 8
                    SerialPort1.BaudRate = 19200
                Case 9
                    SerialPort1.BaudRate = 38400
                Case 10
                    SerialPort1.BaudRate = 56000
                Case 11
                    SerialPort1.BaudRate = 115200
                Case 12
                    SerialPort1.BaudRate = 128000
                Case 13
                    SerialPort1.BaudRate = 50
                Case 14
                    SerialPort1.BaudRate = 75
                Case 15
                    SerialPort1.BaudRate = 110
                Case 16
                    SerialPort1.BaudRate = 134
                Case 17
                    SerialPort1.BaudRate = 150
                Case 18
                    SerialPort1.BaudRate = 300
                Case 19
                    SerialPort1.BaudRate = 600
                Case 20
                    SerialPort1.BaudRate = RSettings.intDefineSelf
            End Select
            Select Case RSettings.cmbParitySelectedIndex
                Case 0
                    SerialPort1.Parity = IO.Ports.Parity.None
                Case 1
                    SerialPort1.Parity = IO.Ports.Parity.Even
                Case 2
                    SerialPort1.Parity = IO.Ports.Parity.Odd
                Case 3
                    SerialPort1.Parity = IO.Ports.Parity.Mark
                Case 4
                    SerialPort1.Parity = IO.Ports.Parity.Space
            End Select
            Select Case RSettings.cmbDataBitsSelectedIndex
                Case 0
                    SerialPort1.DataBits = 8
                Case 1
                    SerialPort1.DataBits = 7
                Case 2
                    SerialPort1.DataBits = 6
                Case 3
                    SerialPort1.DataBits = 5
            End Select
            Select Case RSettings.cmbStopBitsSelectedIndex
                Case 0
                    SerialPort1.StopBits = IO.Ports.StopBits.One
                Case 1
                    SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
                Case 2
                    SerialPort1.StopBits = IO.Ports.StopBits.Two
                Case 3
                    SerialPort1.StopBits = IO.Ports.StopBits.None
            End Select
            Select Case RSettings.cmbHandShakingSelectedIndex
                Case 0
                    SerialPort1.Handshake = IO.Ports.Handshake.None
                Case 1
                    SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
                Case 2
                    SerialPort1.Handshake = IO.Ports.Handshake.XOnXOff
                Case 3
                    SerialPort1.Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
            End Select
                ' Open comes after all the settings, so a setting that throws goes to the Catch
                ' without opening the port.
                SerialPort1.Open()
                ' OrangeRed marks the button that matches the port's current state. If Open or a
                ' setting throws, the colors stay unchanged and the message is shown.
                btnOpen.BackColor = Color.OrangeRed
                btnClose.BackColor = NormalBackColor
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Calls Close without checking IsOpen and marks btnClose. If an exception is raised, the
    ''' colors stay as they were and the message is shown with an Attention title.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            SerialPort1.Close()
            btnClose.BackColor = Color.OrangeRed
            btnOpen.BackColor = NormalBackColor
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Attention!")
        End Try
    End Sub
End Class
