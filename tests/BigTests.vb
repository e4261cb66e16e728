''' <summary>The Big Context window's own jobs, through its controls and handlers.</summary>
Public Class BigTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own window, shown here and
    ''' closed in Dispose.
    ''' </summary>
    Private ReadOnly big As New frmBig

    Sub New()
        Fresh()
        big.Show()
        ' Lets the messages that Show queued run before a test works the controls.
        Application.DoEvents()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        big.Close()
    End Sub

    ''' <summary>What arrives from the port, through the window's own receive path.</summary>
    Private Sub Receive(ParamArray bytes() As Byte)
        ' AppendSafeReceive is private, so it is called by reflection. The bytes then take the
        ' window's receive path with no port open.
        CallPrivate(big, "AppendSafeReceive", New Object() {bytes})
    End Sub

    <Fact>
    Sub TypingHexInBinaryModeKeepsPairsInsertTogglesAndCtrlVPastesPairs()
        ' Edit lets the send box take typed keys.
        big.btnEdit.PerformClick()
        TypeInto(big, big.rtxSend, "0A1B2", Keys.Insert)
        ' A space follows each complete pair, and the odd digit waits for its partner. Insert then
        ' turns blnInsertMode off.
        Assert.Equal("0A 1B 2", big.rtxSend.Text)
        Assert.False(Field(big, "blnInsertMode"))
        Clipboard.SetText("c0d")
        TypeInto(big, big.rtxSend, Keys.Control Or Keys.V)
        ' The pasted "c0d" completes the waiting "2" as "2c" and adds "0d", keeping lower case.
        Assert.Equal("0A 1B 2c 0d", big.rtxSend.Text)
    End Sub

    <Fact>
    Sub AsciiTextTurnsToBinaryAndBackWithItsHighlight()
        big.rbSend_A.Checked = True
        big.btnEdit.PerformClick()
        TypeInto(big, big.rtxSend, "Hi!")
        big.rtxSend.Select(1, 1)
        big.ColorDialog1.Color = Drawing.Color.Yellow
        WhenShown(Function(f) f.Text = "Color", Sub(f) f.Close())
        ' The dialog is closed at once, and the highlight then takes ColorDialog1.Color, yellow,
        ' over the selected "i".
        big.tsColorButton.PerformClick()

        big.rbSend_B.Checked = True
        Assert.Equal("48 69 21 ", big.rtxSend.Text)
        ' Each byte takes three characters in binary, so the highlight on character 1, length 1,
        ' moves to start 3, length 3.
        Assert.Equal(3, Field(big, "hSS"))
        Assert.Equal(3, Field(big, "hSL"))
        big.rtxSend.Select(3, 1)
        Assert.Equal(Drawing.Color.Yellow.ToArgb(), big.rtxSend.SelectionBackColor.ToArgb())

        big.rbSend_A.Checked = True
        Assert.Equal("Hi!", big.rtxSend.Text)
        Assert.Equal(1, Field(big, "hSS"))
    End Sub

    <Fact>
    Sub UnicodeAsksWhichTextAndShowsItsUtf8()
        ' Big5 bytes of the Traditional text 中文, shown in UTF-8 once Traditional is chosen.
        big.rtxSend.Text = "A4 A4 A4 E5"
        ' The Unicode button opens frmSelect, so its answer is set up first: Traditional, then its
        ' Button1.
        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         Dim pick = CType(f, frmSelect)
                                                         pick.rbTraditional.Checked = True
                                                         pick.Button1.PerformClick()
                                                     End Sub)
        big.rbSend_U.Checked = True
        Assert.Equal("E4 B8 AD E6 96 87 ", big.rtxSend.Text)
    End Sub

    <Fact>
    Sub ClearingEmptiesEachBox()
        big.rtxSend.Text = "01 02"
        big.btnSenderSum.PerformClick()
        big.btnSClear.PerformClick()
        Assert.Equal("", big.rtxSend.Text)
        Assert.Null(Field(big, "bData"))
        Receive(1, 2, 3)
        big.btnRClear.PerformClick()
        Assert.Equal("", big.txtReceive.Text)
        Assert.Null(Field(big, "bData_R"))
    End Sub

    <Fact>
    Sub ImportShowsTheFilesBytesAndExportWritesThemOverALongerFile()
        ' A fresh random folder keeps the two files apart from other runs.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim source = IO.Path.Combine(folder, "in.bin")
        Dim target = IO.Path.Combine(folder, "out.bin")
        IO.File.WriteAllBytes(source, New Byte() {0, &H7F, &HFF})
        ' The target starts longer than the export, so the check below shows the file is cut to
        ' the three bytes, not written over its start.
        IO.File.WriteAllBytes(target, New Byte() {9, 9, 9, 9, 9})
        big.rbSend_A.Checked = True
        big.OpenFileDialog1.FileName = source
        AcceptFileDialog()
        big.btnImport.PerformClick()
        ' Import switches the box to binary even though ASCII was chosen.
        Assert.True(big.rbSend_B.Checked)
        Assert.Equal("00 7F FF ", big.rtxSend.Text)

        big.SaveFileDialog1.FileName = target
        ' With no overwrite prompt, no message box stops the export.
        big.SaveFileDialog1.OverwritePrompt = False
        AcceptFileDialog()
        big.btnExport.PerformClick()
        Assert.Equal(New Byte() {0, &H7F, &HFF}, IO.File.ReadAllBytes(target))

        ' Cancel in either dialog leaves the box and the file as they are.
        big.rtxSend.Text = "01 "
        ' Closing the Open dialog counts as Cancel.
        WhenShown(Function(f) f.Text = "Open", Sub(f) f.Close())
        big.btnImport.PerformClick()
        Assert.Equal("01 ", big.rtxSend.Text)
        IO.File.WriteAllBytes(target, New Byte() {5})
        WhenShown(Function(f) f.Text = "Save As", Sub(f) f.Close())
        big.btnExport.PerformClick()
        Assert.Equal(New Byte() {5}, IO.File.ReadAllBytes(target))
    End Sub

    <Fact>
    Sub AsciiTypingAndPastingKeepTheBytesInStep()
        big.rbSend_A.Checked = True
        big.btnEdit.PerformClick()
        ' Left puts the caret between H and i, so X goes there to give "HXi". "!" then goes at 0
        ' and the paste at the end.
        TypeInto(big, big.rtxSend, "Hi", Keys.Left, "X")
        big.rtxSend.SelectionStart = 0
        TypeInto(big, big.rtxSend, "!")
        big.rtxSend.SelectionStart = big.rtxSend.TextLength
        Clipboard.SetText("ab")
        TypeInto(big, big.rtxSend, Keys.Control Or Keys.V)
        Assert.Equal("!HXiab", big.rtxSend.Text)
        big.rbSend_B.Checked = True
        ' The binary view matches the text byte for byte: 21 is "!", 58 "X", and 61 62 "ab".
        Assert.Equal("21 48 58 69 61 62 ", big.rtxSend.Text)
    End Sub

    <Fact>
    Sub CodePageChangeOnAnEmptyVariantBoxKeepsItEmpty()
        ' With no bytes, a new code page gives no text.
        big.rbSend_V.Checked = True
        big.cmbUniversal.SelectedIndex = 0
        Assert.Equal("", big.rtxSend.Text)
    End Sub

    <Fact>
    Sub ReceivedBlocksShorterThanTheHeadOrWithAnEmptyHeadAreKept()
        ' Heads is shared state; the head set here is three bytes long.
        Heads.blnAddHead = True
        Heads.strHead = "AA BB CC"
        Receive(&HAA)
        ' One byte is shorter than the three-byte head, so it is shown as received.
        Assert.Equal("AA ", big.txtReceive.Text)
        big.chkShowIt.Checked = True
        CloseMessageBox()
        Receive(&HAA, &HBB)
        ' Two bytes are still shorter than the head and are appended after the first.
        Assert.Equal("AA AA BB ", big.txtReceive.Text)
        Heads.strHead = ""
        Receive(1)
        Assert.Equal("AA AA BB 01 ", big.txtReceive.Text)
    End Sub

    <Fact>
    Sub SaveAllThenAStartRestoresTheBoxItsModeHighlightHeadAndPort()
        big.rbSend_A.Checked = True
        big.rtxSend.Text = "Hello"
        big.rtxSend.Select(1, 3)
        big.ColorDialog1.Color = Drawing.Color.Cyan
        WhenShown(Function(f) f.Text = "Color", Sub(f) f.Close())
        big.tsColorButton.PerformClick()
        big.chkAutoLoadMain.Checked = True
        Heads.strHead = "AA BB"
        Heads.blnAddHead = True
        Heads.blnAutoLoad_H = True
        ' The ...2 indices belong to the Big Context port. Save must store them along with the
        ' box, mode, highlight and head.
        RSettings.cmbBaudSelectedIndex2 = 11
        RSettings.cmbHandShakingSelectedIndex2 = 2
        big.btnSave.PerformClick()
        big.Close()
        App.Settings.Reload()
        Heads = New privateModule.HeadASettings
        ' Reloading the settings and replacing Heads and RSettings drops every in-memory value, so
        ' the new window can get them only from what Save wrote.
        RSettings = New privateModule.RSSettings

        Dim again As New frmBig
        again.Show()
        Try
            Assert.Equal("AA BB", Heads.strHead)
            Assert.True(Heads.blnAddHead)
            Assert.Equal(11, RSettings.cmbBaudSelectedIndex2)
            Assert.Equal(2, RSettings.cmbHandShakingSelectedIndex2)
            Assert.Equal("Hello", again.rtxSend.Text)
            Assert.True(again.rbSend_A.Checked)
            ' Character 2 lies inside the saved highlight, which starts at 1 with length 3.
            again.rtxSend.Select(2, 1)
            Assert.Equal(Drawing.Color.Cyan.ToArgb(), again.rtxSend.SelectionBackColor.ToArgb())
        Finally
            again.Close()
        End Try
    End Sub

    <Fact>
    Sub ChecksumsSumTheSentAndReceivedBytes()
        big.rbSend_A.Checked = True
        big.btnEdit.PerformClick()
        TypeInto(big, big.rtxSend, "~~~")
        big.btnSenderSum.PerformClick()
        ' "~~~" is three 7E bytes: 7E×3 = 17A, and the sum shows its low byte, 7A.
        Assert.Equal("7A", big.txtSenderSum.Text)
        Receive(&H10, &H20, &HF0)
        big.btnTotalCS.PerformClick()
        ' 10 + 20 + F0 = 120 in hex; the low byte is 20.
        Assert.Equal("20", big.txtChkSum.Text)
    End Sub

    <Fact>
    Sub ReceivedUnicodeShowsInTraditionalAndSimplified()
        ' GBK bytes of 中国, read as Simplified into Unicode, then the Big5 bytes of 中國 as Traditional.
        Receive(&HD6, &HD0, &HB9, &HFA)
        ShowUnicode(Function(pick) pick.rbSimplified)
        big.rbReceive_T.Checked = True
        Assert.Equal("中國", big.txtReceive.Text)
        ShowUnicode(Function(pick) pick.rbTraditional)
        big.rbReceive_S.Checked = True
        Assert.Equal("中国", big.txtReceive.Text)
    End Sub

    ''' <summary>Checks the receive box's Unicode button, answering the Unicode Selection dialog.</summary>
    Private Sub ShowUnicode(choice As Func(Of frmSelect, RadioButton))
        ' The dialog's answer is set up before the button that opens it is checked.
        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         choice(CType(f, frmSelect)).Checked = True
                                                         CType(f, frmSelect).Button1.PerformClick()
                                                     End Sub)
        big.rbReceive_U.Checked = True
    End Sub

    <Fact>
    Sub UniversalEncodingStartsInTheFirstCodePageOnBothSides()
        big.rtxSend.Text = "82 A0"
        big.rbSend_V.Checked = True
        ' The same two bytes, read through cmbUniversal's first code page, give the same character
        ' on both sides.
        Assert.Equal("あ", big.rtxSend.Text)
        Receive(&H82, &HA0)
        big.rbReceive_V.Checked = True
        Assert.Equal("あ", big.txtReceive.Text)
    End Sub

    <Fact>
    Sub ReceivedBytesShowInBinaryThenInAscii()
        Receive(&H48, &H69, &H21)
        Assert.Equal("48 69 21 ", big.txtReceive.Text)
        big.rbReceive_A.Checked = True
        ' Received bytes first show as hex pairs, and the ASCII button turns them into their
        ' characters.
        Assert.Equal("Hi!", big.txtReceive.Text)
    End Sub

    <Fact>
    Sub HeadSettingKeepsPairsAndIsSavedLoadedAndCleared()
        WhenShown(Function(f) TypeOf f Is frmHead,
                  Sub(f)
                      Dim head = CType(f, frmHead)
                      ' The two Lefts move the caret back over "BB", and "CD" goes in as its own
                      ' pair.
                      TypeInto(head, head.txtAddHead, "AABB", Keys.Left, Keys.Left, "CD")
                      Assert.Equal("AA CD BB", head.txtAddHead.Text)
                      head.chkAddHead.Checked = True
                      head.btnSave.PerformClick()
                      ' Save keeps the head and Clear empties Heads.strHead. Load then brings back
                      ' both the text and the check.
                      head.btnClear.PerformClick()
                      Assert.Equal("", Heads.strHead)
                      head.btnLoad.PerformClick()
                      Assert.Equal("AA CD BB", head.txtAddHead.Text)
                      Assert.True(head.chkAddHead.Checked)
                      head.txtAddHead.SelectionStart = head.txtAddHead.TextLength
                      Clipboard.SetText("EE")
                      TypeInto(head, head.txtAddHead, Keys.Control Or Keys.V)
                      ' The paste is appended as it is, with no space before "EE".
                      Assert.Equal("AA CD BBEE", head.txtAddHead.Text)
                      head.OK_Button.PerformClick()
                  End Sub)
        big.btnHE.PerformClick()
        Assert.True(Heads.blnAddHead)
        ' OK keeps the head that was loaded, not the pasted text.
        Assert.Equal("AA CD BB", Heads.strHead)
        ' Heads is module state that outlives this window, so adding the head is turned off again.
        Heads.blnAddHead = False
    End Sub

    <Fact>
    Sub AboutButtonOpensTheAboutBox()
        Dim shown As Form = Nothing
        WhenShown(Function(f) TypeOf f Is AboutBox1, Sub(f)
                                                         shown = f
                                                         f.Close()
                                                     End Sub)
        big.btnAbout.PerformClick()
        ' The handler ran only if the About box was shown.
        Assert.NotNull(shown)
    End Sub
End Class
