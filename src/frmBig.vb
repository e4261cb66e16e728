Option Explicit On
Imports System.Text
Imports System.IO.Ports
Imports System.Threading
Partial Public Class frmBig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blnNeedInsertSpaceBehind 
    ''' </summary>
    ''' <remarks></remarks>
    Private blnNeedInsertSpaceBehind As Boolean = True
    ''' <summary>
    ''' blnNeedInsertSpaceBehind_U
    ''' </summary>
    ''' <remarks></remarks>
    Private blnNeedInsertSpaceBehind_U As Boolean = True
    ''' <summary>
    ''' blnNeedInsertSpaceBefore
    ''' </summary>
    ''' <remarks></remarks>
    Private blnNeedInsertSpaceBefore As Boolean = True
    ''' <summary>
    ''' blnNeedInsertSpaceBefore_U
    ''' </summary>
    ''' <remarks></remarks>
    Private blnNeedInsertSpaceBefore_U As Boolean = True

    Private blnEdit As Boolean = False
    ''' <summary>
    ''' True means inserting, False means replacing
    ''' </summary>
    ''' <remarks></remarks>
    Private blnInsertNum As Byte = False


    ''' <summary>
    ''' Universal Change Switch.
    ''' </summary>
    ''' <remarks></remarks>
    Private blnUniversalKI As Boolean = False

#Region "Vars"

    ''' <summary>
    ''' Default Line Character Num of Each Line.
    ''' </summary>
    ''' <remarks></remarks>
    Private iLineCharNo As Integer = 84
    ''' <summary>
    ''' iUniversal Send Code
    ''' </summary>
    ''' <remarks></remarks>
    Private iUniversal As Integer = 950
    ''' <summary>
    ''' iUniversal Receive Code
    ''' </summary>
    ''' <remarks></remarks>
    Private iUniversal_R As Integer = 950
    ''' <summary>
    ''' Is ASCII Memory Establish ? (with Space Insert)
    ''' </summary>
    ''' <remarks></remarks>
    Private blnASCIIMemEstablish As Boolean = False

    ''' <summary>
    ''' Is ASCII Memory Establish ? (with Space Insert)
    ''' </summary>
    ''' <remarks></remarks>
    Private blnASCIIMemEstablish_R As Boolean = False
    ''' <summary>
    ''' True is V Mode of Send,False is other Send Mode
    ''' News :
    ''' True is bData_V[] of Send,False:is other bData_R[] Modes
    ''' </summary>
    ''' <remarks></remarks>
    Private blnUniversal As Boolean = False
    ''' <summary>
    ''' True is V Mode of Receive,False is other Receive Mode
    ''' </summary>
    ''' <remarks></remarks>
    Private blnUniversal_R As Boolean = False
    ''' <summary>
    ''' True is Convert
    ''' </summary>
    ''' <remarks></remarks>
    Private blnConvert As Boolean = True
#End Region

    ''' <summary>
    ''' Host Back Color
    ''' </summary>
    ''' <remarks></remarks>
    Private hBC As Color = Color.White

    ''' <summary>
    ''' Both the send and receive edit states start in insert mode with zero counts.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        HexDataCharCount = 0
        TextNowPosition = 0
        deleteCount = 0
        blnInsertMode = True

        blnInsertMode_U = True
        HexDataCharCount_U = 0
        TextNowPosition_U = 0
        deleteCount_U = 0

        blnHasNeedAppendSpace = False
        blnHasNeedAppendSpace_U = False

        blnCtrl = False
        blnACtrlV = False
        blnBUCtrlV = False

        blnASCIIInsert = True

        ' The send box starts disabled.
        rtxSend.Enabled = False

        ' Turning the IME off keeps keystrokes as single characters for hex entry.
        rtxSend.ImeMode = Windows.Forms.ImeMode.Disable

        OldMode = 1
        ' Mode 1 (binary) is the starting mode for both the send and receive converters, as the
        ' checked B buttons show.
        OldMode_R = 1

    End Sub
    ''' <summary>
    ''' Open COM Port Button Click Cvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        ' Settings are applied only while the port is closed, so an open port keeps the values it
        ' was opened with.
        If Me.SerialPort1.IsOpen = False Then
            Try
            ' The combo index is zero-based, so index 0 gives "COM1".
            SerialPort1.PortName = "COM" & (RSettings.cmbComnSelectedIndex2 + 1)

            ' The list is not in ascending order; the index-to-rate mapping must match the
            ' settings combo item order.
            Select Case RSettings.cmbBaudSelectedIndex2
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
                    SerialPort1.BaudRate = RSettings.intDefineSelf2
            End Select
            Select Case RSettings.cmbParitySelectedIndex2
                Case 0
                    SerialPort1.Parity = Parity.None
                Case 1
                    SerialPort1.Parity = Parity.Even
                Case 2
                    SerialPort1.Parity = Parity.Odd
                Case 3
                    SerialPort1.Parity = Parity.Mark
                Case 4
                    SerialPort1.Parity = Parity.Space
            End Select

            Select Case RSettings.cmbDataBitsSelectedIndex2
                Case 0
                    SerialPort1.DataBits = 8
                Case 1
                    SerialPort1.DataBits = 7
                Case 2
                    SerialPort1.DataBits = 6
                Case 3
                    SerialPort1.DataBits = 5
            End Select

            Select Case RSettings.cmbStopBitsSelectedIndex2

                Case 0
                    SerialPort1.StopBits = StopBits.One
                Case 1
                    SerialPort1.StopBits = StopBits.OnePointFive
                Case 2
                    SerialPort1.StopBits = StopBits.Two
                Case 3
                    SerialPort1.StopBits = StopBits.None
            End Select
            Select Case RSettings.cmbHandShakingSelectedIndex2
                Case 0
                    SerialPort1.Handshake = Handshake.None
                Case 1
                    SerialPort1.Handshake = Handshake.RequestToSend
                Case 2
                    SerialPort1.Handshake = Handshake.XOnXOff
                Case 3
                    SerialPort1.Handshake = Handshake.RequestToSendXOnXOff
            End Select
            ' Open failures, such as a missing or busy port or a setting the port refuses, are
            ' shown in a box, and the button colours change only on success.
                SerialPort1.Open()
                btnOpen.BackColor = Color.OrangeRed
                btnClose.BackColor = NormalBackColor
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Send Button Click Event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        If SerialPort1.IsOpen Then
            Dim i As Integer
            Dim J As Integer
            Try
                ' The editor is forced into B mode and converted to hex text first, because the
                ' text is parsed below as hex.
                If rbSend_B.Checked = False Then
                    rbSend_B.Checked = True
                    ShowModeConvertor(rtxSend, "B"c, bData, bData_V, String_T, String_S, True, blnASCIIMemEstablish, OldMode)
                End If

                ' Header bytes are parsed only when the header is enabled and not empty.
                ReDim bWantTransfA(-1)
                If Heads.blnAddHead And Heads.strHead <> "" Then bWantTransfA = CBinShowStr2BinA(Heads.strHead)

                BinShowStrMakeMem(rtxSend.Text, bData)

                ' The data is appended after the header. A 2-byte header and 3 data bytes give 5
                ' bytes, with the data at indices 2 to 4.
                If Heads.blnAddHead = True Then
                    If bWantTransfA IsNot Nothing Then
                        i = bWantTransfA.Length
                        ReDim Preserve bWantTransfA(i + bData.Length - 1)
                        For J = 0 To bData.Length - 1 Step 1
                            bWantTransfA(i + J) = bData(J)
                        Next
                    End If ' If bWantTransfA IsNot Nothing Then
                Else ' If Heads.blnAddHead = True Then
                    ' Without a header, the frame is the same array as bData, not a copy.
                    bWantTransfA = bData
                End If ' If Heads.blnAddHead = True Then


                ' Port write errors, such as a timeout, are caught and shown by the handler below.
                Me.SerialPort1.Write(bWantTransfA, 0, bWantTransfA.Length)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error!")
            End Try
        Else
            MsgBox("RS-232 Port Not Open!", MsgBoxStyle.Exclamation, "Error!")
        End If

    End Sub
    ''' <summary>
    ''' Is "Uddddddd TSUddd Type ?"
    ''' </summary>
    ''' <param name="First"></param>
    ''' <param name="Second"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isUTS(ByVal First As Byte, ByVal Second As Byte) As Boolean
        ' Ba(2) declares three elements (upper bound 2), so the third byte stays 0 and is decoded
        ' with the pair.
        Dim Ba(2) As Byte
        Ba(0) = First
        Ba(1) = Second

        ' This is true when any of the three decoders turns the bytes into exactly one character.
        If CBinA2TStr(Ba).Length = 1 Or CBinA2SStr(Ba).Length = 1 Or CUBin2Str(Ba).Length = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Is UTF-8的"111ddddd 110ddddd 10ddddd ddddddd"类型? (32 bit type twice)
    ''' </summary>
    ''' <param name="FirstA"></param>
    ''' <param name="SecondA"></param>
    ''' <param name="iFLastPosition"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function isUTF8_32(ByRef FirstA() As Byte, ByRef SecondA() As Byte, ByRef iFLastPosition As Integer) As Boolean
        ' Ba(4) declares five elements; only indices 0 to 3 are filled.
        Dim Ba(4) As Byte

        ' iFLastPosition is ByRef, so the caller's k receives its final value.
        For iFLastPosition = 3 To 0
            Select Case iFLastPosition 'the num of the last.
                Case 3
                    Ba(0) = FirstA(FirstA.Length - 1 - iFLastPosition)
                    Ba(1) = FirstA(FirstA.Length - 1 - iFLastPosition - 1)
                    Ba(2) = FirstA(FirstA.Length - 1 - iFLastPosition - 2)
                    Ba(3) = SecondA(0)
                Case 2
                    Ba(0) = FirstA(FirstA.Length - 1 - iFLastPosition)
                    Ba(1) = FirstA(FirstA.Length - 1 - iFLastPosition - 1)
                    Ba(2) = SecondA(0)
                    Ba(3) = SecondA(1)
                Case 1
                    Ba(0) = FirstA(FirstA.Length - 1 - iFLastPosition)
                    Ba(1) = SecondA(0)
                    Ba(2) = SecondA(1)
                    Ba(3) = SecondA(2)
                Case 0
            End Select
            If CUBin2Str(Ba).Length = 1 Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' On a worker thread it re-enters itself on the UI thread through a synchronous Invoke, and
    ''' only for a non-empty buffer. On the UI thread it checks the header, merges the block into
    ''' bData_R and redraws the whole received text.
    ''' </summary>
    Private Sub AppendSafeReceive(ByVal Buffer() As Byte)

        If Me.txtReceive.InvokeRequired Then
            Dim D As New SetTextCallback(AddressOf AppendSafeReceive)

            If Buffer IsNot Nothing Then
                If Buffer.Length > 0 Then
                    Me.Invoke(D, New Object() {Buffer})
                End If
            End If

        Else
            rBufferDByte = Buffer    'In Rx_trigger event
            Dim J() As Byte
            Dim k As Integer = 0
            Dim blnMerged As Boolean = False
            Dim blnJoined As Boolean = False
            'when the first char is Invalid.Only deal with Byte().
            If rbReceive_U.Checked = True Or rbReceive_T.Checked = True Or rbReceive_S.Checked = True Or rbReceive_V.Checked = True And (iUniversal_R = 932 Or iUniversal_R = 949) Then
                If rBufferDByte IsNot Nothing And rBufferDByte.Length > 2 Then

                    ' This overwrites the saved byte with the last byte of the current block
                    ' before the isUTS test below reads it.
                    PriviouslyLastRByte = rBufferDByte(rBufferDByte.Length - 1)
                    'We got the last char from the NowIncommingReceiveTask didn't to be insert into the bData_R() !

                    If bData_R IsNot Nothing Then
                        If isUTF8_32(bData_R, rBufferDByte, k) Then
                            If k <> 0 Then

                                ReDim PriviouslyLastRBytes(k - 1)  'instance the previouslyBytes
                                Select Case k
                                    Case 3
                                        PriviouslyLastRBytes(0) = rBufferDByte(rBufferDByte.Length - 3 - 1)
                                        PriviouslyLastRBytes(1) = rBufferDByte(rBufferDByte.Length - 2 - 1)
                                        PriviouslyLastRBytes(2) = rBufferDByte(rBufferDByte.Length - 1 - 1)
                                    Case 2
                                        PriviouslyLastRBytes(0) = rBufferDByte(rBufferDByte.Length - 2 - 1)
                                        PriviouslyLastRBytes(1) = rBufferDByte(rBufferDByte.Length - 1 - 1)
                                    Case 1
                                        PriviouslyLastRBytes(0) = rBufferDByte(rBufferDByte.Length - 1 - 1)
                                End Select

                            End If ' If k <> 0 Then
                        End If
                    End If


                    ' This tests the pair just before the last byte. For a 5-byte block that is
                    ' indices 2 and 3.
                    If isUTS(rBufferDByte(rBufferDByte.Length - 2 - 1), rBufferDByte(rBufferDByte.Length - 1 - 1)) = False Then
                        'the last char isn't privious char,then we need alone to append to the last char.
                        If isUTS(PriviouslyLastRByte, rBufferDByte(0)) = True Then
                            ' J keeps the block's length. The saved byte goes first and the block
                            ' shifts right by one, so its final byte is dropped. A B C D becomes D
                            ' A B C.
                            ReDim J(rBufferDByte.Length - 1 + 1)
                            txtReceive.Text.Remove(txtReceive.TextLength - 1 - 1, 1)
                            ReDim J(rBufferDByte.Length - 1)
                            J(0) = PriviouslyLastRByte
                            For i As Integer = 1 To rBufferDByte.Length - 1
                                J(i) = rBufferDByte(i - 1)
                            Next
                            rBufferDByte = J
                            ' Setting this skips the header check below and shows the "Constant!"
                            ' box instead.
                            blnJoined = True
                        End If
                    Else
                        'the last char is privious char,then we need Insert by Force!

                        If bData_R IsNot Nothing Then
                            If isUTF8_32(bData_R, rBufferDByte, k) Then
                                If k <> 0 Then
                                    ' This drops the last k bytes of the accumulated data, which
                                    ' are then re-added ahead of the new block.
                                    ReDim Preserve bData_R(bData_R.Length - 1 - k)
                                    ' k * 3 assumes three display characters per byte in the
                                    ' received text.
                                    txtReceive.Text.Remove(txtReceive.TextLength - (k * 3) - 1, k * 3)

                                    ' The new length is the trimmed length plus the saved bytes
                                    ' plus the whole block.
                                    ReDim Preserve bData_R(bData_R.Length + PriviouslyLastRBytes.Length + rBufferDByte.Length - 1)
                                    Dim i As Integer = 0
                                    For J_ As Integer = bData_R.Length - 1 To bData_R.Length + PriviouslyLastRBytes.Length - 1 Step 1
                                        bData_R(J_) = PriviouslyLastRBytes(i)
                                        i = i + 1
                                    Next ' For J_ = bData_R.Length - 1 To bData_R.Length + PriviouslyLastRBytes.Length - 1 Step 1

                                    i = 0
                                    For J_ As Integer = bData_R.Length + PriviouslyLastRBytes.Length - 1 To bData_R.Length + PriviouslyLastRBytes.Length + rBufferDByte.Length - 1 Step 1
                                        bData_R(J_) = rBufferDByte(i)
                                        i = i + 1
                                    Next ' For J_ = bData_R.Length + PriviouslyLastRBytes.Length - 1 To bData_R.Length + PriviouslyLastRBytes.Length + rBufferDByte.Length - 1 Step 1
                                    ' The block is already merged into bData_R, so the append
                                    ' below must be skipped.
                                    blnMerged = True
                                    blnJoined = True

                                End If ' If k <> 0 Then
                            End If ' If isUTF8_32(bData_R, rBufferDByte,k) Then
                        End If ' If bData_R IsNot Nothing Then


                    End If ' If isUTS(rBufferDByte(rBufferDByte.Length - 2 - 1), rBufferDByte(rBufferDByte.Length - 1 - 1)) = False Then

                End If ' If rBufferDByte IsNot Nothing And rBufferDByte.Length > 2 Then

            End If ' If rbReceive_U.Checked = True Or rbReceive_T.Checked = True Or rbReceive_S.Checked = True Then

            ' Set when the received block does not start with the header, so the block is kept
            ' whole.
            Dim blnBackTail As Boolean = False
            If rBufferDByte IsNot Nothing Then
                If blnJoined = False Then
                    ' With the box checked, the header is only compared and a mismatch is
                    ' reported, and the block is still stored with its header. Unchecked, a
                    ' matching header is stripped silently.
                    If chkShowIt.Checked = True Then
                        If Heads.blnAddHead = True And Heads.strHead <> "" Then
                            Dim rTest() As Byte = CBinShowStr2BinA(Heads.strHead)
                            Dim rTestAK As Integer = rTest.Length
                            '0 1 2 3 4 5 6 7 8 9
                            'H T T P 1 . 1
                            'H T T P 1 . 1 W O R L D s
                            For K_ As Integer = 0 To rTestAK - 1 Step 1
                                If K_ < rBufferDByte.Length AndAlso rTest(K_) = rBufferDByte(K_) Then
                                Else
                                    MsgBox("Receive Head Not Match!", MsgBoxStyle.Exclamation, "Receiving...")
                                    Exit For
                                End If ' If rTest(K_) = rBufferDByte(K_) Then
                            Next ' For K_ = 0 To rTestAK - 1 Step 1


                        End If ' If Heads.blnAddHead = True Then
                    Else ' If chkShowIt.Checked = True Then
                        If Heads.blnAddHead = True And Heads.strHead <> "" Then
                            Dim rTest() As Byte = CBinShowStr2BinA(Heads.strHead)
                            Dim rTestAK As Integer = rTest.Length


                            For K_ As Integer = 0 To rTestAK - 1 Step 1
                                If K_ < rBufferDByte.Length AndAlso rTest(K_) = rBufferDByte(K_) Then
                                Else
                                    blnBackTail = True
                                    Exit For
                                End If
                            Next ' For K_ = 0 To rTestAK - 1 Step 1
                            If blnBackTail = False Then
                                ' This keeps the bytes after the header. A 2-byte header on a
                                ' 7-byte block leaves the 5 bytes at indices 2 to 6.
                                ReDim rTest(rBufferDByte.Length - rTestAK - 1)
                                For K_ As Integer = 0 To rTest.Length - 1 Step 1

                                    rTest(K_) = rBufferDByte(rTestAK + K_)
                                Next ' For K_ = 0 To rTest.Length - 1 Step 1

                                ReDim rBufferDByte(rBufferDByte.Length - 1 - rTestAK)
                                rBufferDByte = rTest
                            End If ' If blnBackTail = False Then
                        End If ' If Heads.blnAddHead = True Then
                    End If ' If chkShowIt.Checked = True Then
                Else
                    MsgBox("Constant!", MsgBoxStyle.Exclamation, "Constant...")
                End If
            End If ' If rBufferDByte IsNot Nothing Then

            ' Received blocks accumulate in bData_R, and every display mode below re-renders the
            ' full history, so the cost grows with all data received so far.
            If rBufferDByte IsNot Nothing And blnMerged = False Then
                BinAMakeMemAppend(rBufferDByte, bData_R)

            End If

            If rbReceive_B.Checked = True Then
                txtReceive.Text = CBinA2BinShowStr(bData_R)
            ElseIf rbReceive_T.Checked = True Then
                txtReceive.Text = CBinA2TStr(bData_R)
            ElseIf rbReceive_S.Checked = True Then
                txtReceive.Text = CBinA2SStr(bData_R)

            ElseIf rbReceive_U.Checked = True Then
                ' A modal dialog opens for every received block in U mode. The UI thread and the
                ' reader thread waiting in Invoke both stay blocked until it closes.
                Dim unicodeSelect As New frmSelect
                unicodeSelect.ShowDialog()

                Select Case USelection.rbSelect
                    Case "T"
                        Dim strDecoded As String = CBinA2TStr(bData_R)
                        MakeUMem(strDecoded, bData_R)
                        txtReceive.Text = CBinA2BinShowStr(bData_R)
                    Case "S"
                        Dim strDecoded As String = CBinA2SStr(bData_R)
                        MakeUMem(strDecoded, bData_R)
                        txtReceive.Text = CBinA2BinShowStr(bData_R)
                    Case "K"
                        ' The bytes are decoded with code page 949 and re-encoded as UTF-8 for the
                        ' hex view; bData_R itself is not changed.
                        txtReceive.Text = CBinA2BinShowStr(Encoding.UTF8.GetBytes(Encoding.GetEncoding(949).GetString(bData_R)))
                    Case "J"
                        txtReceive.Text = CBinA2BinShowStr(Encoding.UTF8.GetBytes(Encoding.GetEncoding(932).GetString(bData_R)))

                    Case "V"
                        txtReceive.Text = CBinA2BinShowStr(Encoding.UTF8.GetBytes(Encoding.GetEncoding(iUniversal_US.iCodePage).GetString(bData_R)))
                End Select
            ElseIf rbReceive_A.Checked = True Then
                txtReceive.Text = CBinA2AStr(bData_R)
            ElseIf rbReceive_V.Checked = True Then
                ' This is reached only while V stays checked. ChangeRVMode moves V to U before
                ' each read.
                txtReceive.Text = Encoding.GetEncoding(iUniversal_R).GetString(bData_R)
            End If ' If rbReceive_B.Checked = True 'binary display.

            ' ReDim to -1 leaves an empty array, not Nothing.
            ReDim rBufferDByte(-1)       ' all clear
            'update display after receive a pack of data is successful!
            txtReceive.ScrollToCaret()
            txtReceive.SelectionStart = txtReceive.TextLength


        End If ' If Me.txtReceive.InvokeRequired Then

    End Sub
    ''' <summary>
    ''' This converts the send editor to the chosen mode, and only "V" sets blnUniversal.
    ''' </summary>
    Private Sub HandleSendModeChange(ByVal mode As Char)
        ShowModeConvertor(rtxSend, mode, bData, bData_V, String_T, String_S, True, blnASCIIMemEstablish, OldMode)
        blnUniversal = (mode = "V")
        ' The saved trailing bytes are cleared whenever V mode uses a code page other than 932 or
        ' 949.
        If blnUniversal AndAlso iUniversal <> 932 AndAlso iUniversal <> 949 Then
            ReDim previouslyLastRBytes(-1)
            previouslyLastRBytes = Nothing
        End If

    End Sub
    ''' <summary>
    ''' These indices mirror the Select Case in btnOpen_Click. An unknown index falls back to a
    ''' default here, while btnOpen_Click leaves the property unchanged.
    ''' </summary>
    Private Function GetBaudRate(ByVal index As Integer) As Integer
        Select Case index
            Case 0 : Return 9600
            Case 1 : Return 7200
            Case 2 : Return 4800
            Case 3 : Return 3600
            Case 4 : Return 2400
            Case 5 : Return 2000
            Case 6 : Return 1800
            Case 7 : Return 1200
            Case 8 : Return 19200
            Case 9 : Return 38400
            Case 10 : Return 56000
            Case 11 : Return 115200
            Case 12 : Return 128000
            Case 13 : Return 50
            Case 14 : Return 75
            Case 15 : Return 110
            Case 16 : Return 134
            Case 17 : Return 150
            Case 18 : Return 300
            Case 19 : Return 600
            ' Index 20 is the user-defined baud rate from the settings.
            Case 20 : Return RSettings.intDefineSelf2
            Case Else : Return 9600
        End Select
    End Function

    Private Function GetParity(ByVal index As Integer) As Parity
        Select Case index
            Case 0 : Return Parity.None
            Case 1 : Return Parity.Even
            Case 2 : Return Parity.Odd
            Case 3 : Return Parity.Mark
            Case 4 : Return Parity.Space
            Case Else : Return Parity.None
        End Select
    End Function

    Private Function GetDataBits(ByVal index As Integer) As Integer
        Select Case index
            Case 0 : Return 8
            Case 1 : Return 7
            Case 2 : Return 6
            Case 3 : Return 5
            Case Else : Return 8
        End Select
    End Function

    Private Function GetStopBits(ByVal index As Integer) As StopBits
        Select Case index
            Case 0 : Return StopBits.One
            Case 1 : Return StopBits.OnePointFive
            Case 2 : Return StopBits.Two
            Case 3 : Return StopBits.None
            Case Else : Return StopBits.One
        End Select
    End Function

    Private Function GetHandshake(ByVal index As Integer) As Handshake
        Select Case index
            Case 0 : Return Handshake.None
            Case 1 : Return Handshake.RequestToSend
            Case 2 : Return Handshake.XOnXOff
            Case 3 : Return Handshake.RequestToSendXOnXOff
            Case Else : Return Handshake.None
        End Select
    End Function
    ''' <summary>
    ''' Safe Read Thread...
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SafeReceive()
        ' BytesToRead is read once, and the bytes that Read gives are kept. With zero the array is
        ' empty, and AppendSafeReceive then drops it without invoking. One reader thread at a
        ' time reads and appends, so blocks keep their order.
        SyncLock SerialPort1
            Dim byteCNT As Integer = Me.SerialPort1.BytesToRead

            ReDim bData_Buffer(byteCNT - 1)
            ReDim Preserve bData_Buffer(SerialPort1.Read(bData_Buffer, 0, byteCNT) - 1)
            AppendSafeReceive(bData_Buffer)
        End SyncLock
    End Sub
    ''' <summary>
    ''' Before Using SafeReceive ,Must Call ChangeRVMode() turn from Mode V to Mode U.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeRVMode()
        If rbReceive_V.Checked = True Then
            rbReceive_U.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' This signature must match AppendSafeReceive, which passes itself through this delegate.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal Buffer() As Byte)

    ''' <summary>
    ''' SerialPort1_DataReceived. in SafeReceive().
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Invoke blocks until ChangeRVMode has run on the UI thread, so a checked V receive mode
        ' is already switched to U before the reader thread starts.
        Dim i As ChangeRVModeDG = New ChangeRVModeDG(AddressOf ChangeRVMode)
        Me.Invoke(i)
        ' A new reader thread is started for every DataReceived event.
        AppendThread = New System.Threading.Thread(AddressOf SafeReceive)
        AppendThread.Start()

    End Sub
End Class
