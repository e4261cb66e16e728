''' <summary>
''' Comm Open, Send, Receive and Close of both windows, over the serial stand-in: the program has
''' COM1, the test is the device at the far end, COM2.
''' </summary>
Public Class SerialTests
    Implements IDisposable

    ''' <summary>
    ''' Reads fail after three seconds rather than waiting forever when the program sends nothing.
    ''' </summary>
    Private ReadOnly farEnd As New SerialPort("COM2") With {.ReadTimeout = 3000}

    Sub New()
        Fresh()
        SerialStandIn.SerialWatcher.Start()
        farEnd.Open()
        ' Bytes left from earlier tests are dropped, so FarEndReads counts only what this test
        ' sends.
        farEnd.DiscardInBuffer()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        farEnd.Close()
        For Each f As Form In New Collections.ArrayList(Application.OpenForms)
            f.Close()
        Next
    End Sub

    ''' <summary>Reads count bytes from the far end while the program's loop keeps running.</summary>
    Private Function FarEndReads(count As Integer) As String
        ' Pump keeps the program's message loop running while waiting, up to its default five
        ' seconds. If the bytes never come, whatever has arrived is read and the assertion shows
        ' it.
        Pump(Function() farEnd.BytesToRead >= count)
        ' The buffer is sized to everything waiting, which can be more than count. With nothing
        ' waiting, Dim got(-1) gives an empty array and the result is "".
        Dim got(farEnd.BytesToRead - 1) As Byte
        farEnd.Read(got, 0, got.Length)
        ' BitConverter writes upper-case pairs joined by "-". Replacing the dashes gives the
        ' spaced form the program's boxes use, such as "AA 41 42".
        Return BitConverter.ToString(got).Replace("-", " ")
    End Function

    <Fact>
    Sub MainWindowOpensSendsReceivesAndCloses()
        Dim main As New frmMultiSection
        main.Show()
        ' The indexes are set in the shared RSettings before Open, which reads them into the
        ' port's properties checked below.
        RSettings.cmbBaudSelectedIndex = 11
        RSettings.cmbParitySelectedIndex = 1
        RSettings.cmbDataBitsSelectedIndex = 1
        RSettings.cmbStopBitsSelectedIndex = 2
        RSettings.cmbHandShakingSelectedIndex = 1
        main.btnOpen.PerformClick()
        Assert.True(main.SerialPort1.IsOpen)
        Assert.Equal("COM1", main.SerialPort1.PortName)
        Assert.Equal(115200, main.SerialPort1.BaudRate)
        Assert.Equal(Parity.Even, main.SerialPort1.Parity)
        Assert.Equal(7, main.SerialPort1.DataBits)
        Assert.Equal(StopBits.Two, main.SerialPort1.StopBits)
        Assert.Equal(Handshake.RequestToSend, main.SerialPort1.Handshake)

        ' Section 2 has no head: nothing goes before its context.
        main.Sec1Head.Text = "AA"
        main.Sec1Context.Text = "41 42"
        main.Sec1End.Text = "0D"
        main.Sec2Context.Text = "43"
        main.txtMicroSec.Text = ""
        main.btnSend.PerformClick()
        ' Five bytes: AA 41 42 0D from section 1, then section 2's lone 43.
        Assert.Equal("AA 41 42 0D 43", FarEndReads(5))

        ' Bytes written at the far end arrive through the port's receive path. The receive
        ' window's text is pumped for until they show.
        farEnd.Write(New Byte() {&H41, &H42, &H43}, 0, 3)
        Dim receive As frmDataReceive = Field(main, "frmReceive")
        Assert.True(Pump(Function() receive.txtReceive.Text.Contains("41 42 43")), receive.txtReceive.Text)

        main.btnClose.PerformClick()
        Assert.False(main.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Sub OpenOfAMissingPortShowsTheErrorAndStaysClosed()
        Dim main As New frmMultiSection
        main.Show()
        RSettings.cmbComnSelectedIndex = 7
        ' The error box is modal, so the closer is armed before the click. caption() is read only
        ' after the click has returned.
        Dim caption = CloseMessageBox()
        main.btnOpen.PerformClick()
        Assert.Equal("Error!", caption())
        Assert.False(main.SerialPort1.IsOpen)

        ' A stop-bits choice that the port refuses is shown the same way, in both windows.
        RSettings.cmbComnSelectedIndex = 0
        RSettings.cmbStopBitsSelectedIndex = 3
        caption = CloseMessageBox()
        main.btnOpen.PerformClick()
        Assert.Equal("Error!", caption())
        Assert.False(main.SerialPort1.IsOpen)
        Dim big As New frmBig
        big.Show()
        RSettings.cmbStopBitsSelectedIndex2 = 3
        caption = CloseMessageBox()
        big.btnOpen.PerformClick()
        Assert.Equal("Error!", caption())
        Assert.False(CType(Field(big, "SerialPort1"), SerialPort).IsOpen)
    End Sub

    <Fact>
    Sub SendOfAll23SectionsSendsEachOnce()
        Dim main As New frmMultiSection
        main.Show()
        main.btnOpen.PerformClick()
        For n = 1 To 23
            ' Each section holds its own number as one hex byte, 01 to 17.
            CType(Field(main, "Sec" & n & "Context"), TextBox).Text = n.ToString("X2")
        Next
        ' A non-numeric interval still sends once, as the empty one above did.
        main.txtMicroSec.Text = "x"
        main.btnSend.PerformClick()
        Assert.Equal(String.Join(" ", Enumerable.Range(1, 23).Select(Function(n) n.ToString("X2"))), FarEndReads(23))
        ' Waiting 0.3 s with nothing left to read shows no section was sent a second time.
        Pump(Function() False, 0.3)
        Assert.Equal(0, farEnd.BytesToRead)
    End Sub

    <Fact>
    Sub BigContextSendsItsBoxWithTheHeadAndShowsWhatComesBack()
        Dim big As New frmBig
        big.Show()
        big.btnOpen.PerformClick()
        Dim port As SerialPort = Field(big, "SerialPort1")
        Assert.True(port.IsOpen)

        big.rtxSend.Text = "01 02 03"
        ' Heads is shared module state. It is turned off again in Finally even when the send
        ' throws, so a later test does not send this head.
        Heads.blnAddHead = True
        Heads.strHead = "AA BB"
        Try
            big.btnSend.PerformClick()
        Finally
            Heads.blnAddHead = False
        End Try
        Assert.Equal("AA BB 01 02 03", FarEndReads(5))

        farEnd.Write(New Byte() {&H31, &H32, &H33}, 0, 3)
        Assert.True(Pump(Function() big.txtReceive.Text.Contains("31 32 33")), big.txtReceive.Text)

        big.btnClose.PerformClick()
        Assert.False(port.IsOpen)
        ' A port opened again and then left open must be closed when the window closes.
        big.btnOpen.PerformClick()
        big.Close()
        Assert.False(port.IsOpen)
    End Sub

    <Fact>
    Sub BigContextWithAddHeadAndAnEmptyHeadSendsTheBoxAloneEachTime()
        Dim big As New frmBig
        big.Show()
        big.btnOpen.PerformClick()
        big.rtxSend.Text = "01 02 03"
        ' frmHead is answered with add-head checked but no head text, Fresh having left it empty.
        ' Each send then carries only the box's bytes.
        WhenShown(Function(f) TypeOf f Is frmHead, Sub(f)
                                                       CType(f, frmHead).chkAddHead.Checked = True
                                                       CType(f, frmHead).OK_Button.PerformClick()
                                                   End Sub)
        big.btnHE.PerformClick()
        Assert.True(Heads.blnAddHead)
        Dim errorBox = CloseMessageBox()
        big.btnSend.PerformClick()
        Assert.Equal("01 02 03", FarEndReads(3))
        big.btnSend.PerformClick()
        Assert.Equal("01 02 03", FarEndReads(3))
        Pump(Function() False, 0.3)
        ' Null means no message box appeared during the two sends or the 0.3 s after them.
        Assert.Null(errorBox())
    End Sub

    <Fact>
    Sub BigContextSendsAHighlightedBoxAfterItWasShownInUnicode()
        Dim big As New frmBig
        big.Show()
        big.rtxSend.Text = "11 22 0a 33 d6 d0 ce c4"
        ' Selecting "22 0a" and cancelling the Color dialog leaves highlighted text in the box
        ' before the view changes.
        big.rtxSend.Select(3, 5)
        WhenShown(Function(f) f.Text = "Color", Sub(f) f.Close())
        big.tsColorButton.PerformClick()
        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         CType(f, frmSelect).rbSimplified.Checked = True
                                                         CType(f, frmSelect).Button1.PerformClick()
                                                     End Sub)
        big.rbSend_U.Checked = True
        ' The first four bytes stay as they were; the last four become six bytes in the Unicode
        ' view.
        Assert.Equal("11 22 0A 33 E4 B8 AD E6 96 87", big.rtxSend.Text.Trim())
        big.btnOpen.PerformClick()
        ' Any message box the send raises is closed. The timer is stopped after the click so it
        ' cannot close a later box.
        Dim errorBox = WhenShown(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) f.Close())
        big.btnSend.PerformClick()
        errorBox.Stop()
        ' The send brings the box back to its original eight bytes, and exactly those go out.
        Assert.Equal("11 22 0A 33 D6 D0 CE C4", big.rtxSend.Text.Trim())
        Assert.Equal(big.rtxSend.Text.Trim(), FarEndReads(8))
    End Sub

    <Fact>
    Sub CycleSendRepeatsTheSectionsWithTheirIntervalUntilStopped()
        Dim main As New frmMultiSection
        main.Show()
        main.btnOpen.PerformClick()
        main.Sec1Context.Text = "01"
        main.Sec2Context.Text = "02"
        main.txtMicroSec.Text = "100"
        Dim started = DateTime.Now
        main.btnSend.PerformClick()
        ' 180 ms is more than one 100 ms interval, so the send waited between the two sections and
        ' not just once.
        Assert.True(DateTime.Now - started >= TimeSpan.FromMilliseconds(180))
        Assert.Equal("01 02", FarEndReads(2))

        main.btnCycle.PerformClick()
        Pump(Function() farEnd.BytesToRead >= 6)
        main.btnStop.PerformClick()
        ' Bytes already on their way after Stop are allowed to arrive before reading, so the count
        ' below is whole.
        Pump(Function() False, 0.5)
        Dim sent = FarEndReads(6)
        Assert.StartsWith("01 02 01 02 01 02", sent)
        ' A second quiet half second with nothing arriving shows the cycle really ended.
        Pump(Function() False, 0.5)
        Assert.Equal(0, farEnd.BytesToRead)
    End Sub

    <Fact>
    Sub AClosedDataReceiveWindowOpensAgainForNewData()
        Dim main As New frmMultiSection
        main.Show()
        main.btnOpen.PerformClick()
        ' With the receive window closed, new data from the far end has to show it again with the
        ' bytes in it.
        CType(Field(main, "frmReceive"), Form).Close()
        farEnd.Write(New Byte() {&H7E, &H7F, &H80}, 0, 3)
        Assert.True(Pump(Function() CType(Field(main, "frmReceive"), frmDataReceive).Visible AndAlso
                                    CType(Field(main, "frmReceive"), frmDataReceive).txtReceive.Text.Contains("7E 7F 80")))
    End Sub
End Class
