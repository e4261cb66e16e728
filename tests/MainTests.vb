''' <summary>The main window's jobs, through its controls and handlers.</summary>
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' Built by the field initializer before the constructor body runs, so Fresh below resets the
    ''' settings after the form exists but before Show raises its Load. The first test replaces it
    ''' with a second window that reads back what the first one saved.
    ''' </summary>
    Private main As New frmMultiSection

    Sub New()
        ' Each test starts from reset settings, no saved send box and new shared port, head and
        ' receive memory. Load therefore sees defaults rather than what an earlier test left
        ' behind.
        Fresh()
        main.Show()
        Application.DoEvents()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        ' Closing a form removes it from Application.OpenForms. Enumerating a copy avoids changing
        ' the collection while it is being walked.
        For Each f As Form In New Collections.ArrayList(Application.OpenForms)
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Section 1 gets head, context and end; section 2 gets only a context. Its bytes 48 69 are
    ''' printable, so context mode later shows them as "Hi".
    ''' </summary>
    Private Sub FillTwoSections()
        main.Sec1Head.Text = "AA"
        main.Sec1Context.Text = "01 02"
        main.Sec1End.Text = "BB"
        main.Sec2Context.Text = "48 69"
    End Sub

    <Fact>
    Sub StartWithAutoLoadBringsBackSectionsModesAndPortSettings()
        FillTwoSections()
        ' Context mode is switched before saving, so the saved state holds the text mode and not
        ' the default binary one.
        main.btnContextMode.PerformClick()
        main.btnSave.PerformClick()
        Dim settings As New frmSetting
        settings.Show()
        settings.cmbBaud.SelectedIndex = 11
        settings.chkAutoLoad.Checked = True
        settings.btnOK.PerformClick()
        main.Close()
        ' A new RSettings throws away the in-memory settings. The baud index checked below can
        ' then only have come back through the saved, auto-loaded settings.
        RSettings = New privateModule.RSSettings

        main = New frmMultiSection
        main.Show()
        Assert.Equal("AA", main.Sec1Head.Text)
        Assert.Equal("01 02", main.Sec1Context.Text)
        Assert.Equal("Hi", main.Sec2Context.Text)
        Assert.Equal("Not_Binary Context", main.btnContextMode.Text)
        Assert.True(main.rbSend_A.Checked)
        Assert.Equal(11, RSettings.cmbBaudSelectedIndex)
        ' The receive window is reached by reflection and must already be visible on a start with
        ' auto-load.
        Assert.True(CType(Field(main, "frmReceive"), Form).Visible)
    End Sub

    <Fact>
    Sub TypingKeepsHexPairsAndEnterStoresTheSection()
        ' Typed hex is split into pairs as it goes: "AAB" becomes "AA B".
        TypeInto(main, main.Sec1Head, "AAB")
        Assert.Equal("AA B", main.Sec1Head.Text)
        ' Enter turns the box's pairs into the section's byte array, here 01 02 into bData1.
        TypeInto(main, main.Sec1Context, "0102", Keys.Enter)
        Assert.Equal("01 02", main.Sec1Context.Text)
        Assert.Equal(New Byte() {1, 2}, Field(main, "bData1"))

        main.btnContextMode.PerformClick()
        ' After "Hi", Left puts the caret between H and i, so X lands there. The stored bytes
        ' follow at once in text mode, with no Enter.
        TypeInto(main, main.Sec2Context, "Hi", Keys.Left, "X")
        Assert.Equal("HXi", main.Sec2Context.Text)
        Assert.Equal(New Byte() {&H48, &H58, &H69}, Field(main, "bData2"))
        TypeInto(main, main.Sec8Context, "Hi")
        Assert.Equal(New Byte() {&H48, &H69}, Field(main, "bData8"))
    End Sub

    <Fact>
    Sub TypingAfterACtrlKeyKeepsEachAsciiSectionInAscii()
        ' Ctrl+C is handled as a paste once; a key typed after it is plain typing, even when the
        ' box holds Chinese text that a paste would switch to Traditional.
        main.btnContextMode.PerformClick()
        Clipboard.SetText("x")
        ' All 23 context boxes are found by their names, Sec1Context to Sec23Context, so each
        ' section's handlers are checked.
        For n = 1 To 23
            Dim box As TextBox = Field(main, "Sec" & n & "Context")
            box.Text = "Hi"
            TypeInto(main, box, Keys.Control Or Keys.C)
            box.Text = "中"
            box.SelectionStart = 1
            TypeInto(main, box, "!")
            ' The section number in the message shows which box left ASCII mode.
            Assert.True(main.rbSend_A.Checked, "section " & n)
            box.Text = ""
        Next
    End Sub

    <Fact>
    Sub HexTextScanOfAStringAndRtfLanguageSwitch()
        Dim hex = "0a0b0c"
        ' The string is changed in place: "0a0b0c" becomes "0a 0b 0c", keeping the lower-case
        ' letters.
        HexDataStr_CharScanToRight(hex)
        Assert.Equal("0a 0b 0c", hex)
        Assert.Contains("\lang2052", StrConvRtf("{\rtf1\lang1028 a}", &H100))
    End Sub

    <Fact>
    Sub UnicodeContextShowsItsTextInTheCodePage()
        ' The bytes are entered in the Unicode view and then read back in the code-page view,
        ' where the three bytes show as one character.
        main.btnContextMode.PerformClick()
        main.rbSend_U.Checked = True
        main.Sec1Context.Text = "E3 81 82"
        main.rbSend_V.Checked = True
        Assert.Equal("あ", main.Sec1Context.Text)
    End Sub

    <Fact>
    Sub CtrlVFromTheKeyboardPastesIntoAContextBoxAsPairs()
        ' The box reads Ctrl from the live keyboard, so the keys come from the X server.
        main.Activate()
        For Each box In {main.Sec6Context, main.Sec4Context}
            Clipboard.SetText("0a0b0c")
            box.Focus()
            Dim at = box.PointToScreen(New Drawing.Point(5, 5))
            ' The mouse is moved onto the box first and the real Ctrl+V comes through the X
            ' server. WaitForExit only means the keys were sent.
            Process.Start("xdotool", $"mousemove {at.X} {at.Y} key ctrl+v").WaitForExit()
            ' The keystrokes arrive through the message loop, so the result has to be pumped for
            ' rather than read at once.
            Assert.True(Pump(Function() box.Text = "0a 0b 0c"), box.Name & ": " & box.Text)
        Next
    End Sub

    <Fact>
    Sub ContextModeAndEncodingButtonsConvertTheContext()
        main.Sec1Context.Text = "48 69"
        main.btnContextMode.PerformClick()
        Assert.Equal("Not_Binary Context", main.btnContextMode.Text)
        Assert.Equal("Hi", main.Sec1Context.Text)

        ' Checking rbSend_U opens frmSelect as a modal dialog. The answer has to be set up before
        ' the click, or the click would not return.
        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         CType(f, frmSelect).rbTraditional.Checked = True
                                                         CType(f, frmSelect).Button1.PerformClick()
                                                     End Sub)
        main.rbSend_U.Checked = True
        Assert.Equal("48 69", main.Sec1Context.Text)

        main.btnContextMode.PerformClick()
        Assert.Equal("Now is Binary Context", main.btnContextMode.Text)
        ' Trim allows for a trailing space after the last pair in the binary view, as the import
        ' test's "01 10 FF " shows.
        Assert.Equal("48 69", main.Sec1Context.Text.Trim())
    End Sub

    <Fact>
    Sub EachSectionJudgesItsOwnContext()
        ' Section 1 holds control bytes, section 2 plain text: only section 1 stays binary.
        FillTwoSections()
        main.btnContextMode.PerformClick()
        Assert.Equal("01 02", main.Sec1Context.Text)
        Assert.Equal("Hi", main.Sec2Context.Text)
    End Sub

    <Fact>
    Sub SaveClearAndLoadAllSections()
        FillTwoSections()
        ' Sec23End is the last section's end box, so the save covers all sections. The checkbox
        ' shows that options are saved too.
        main.Sec23End.Text = "FE"
        main.chkPreTransM.Checked = True
        main.btnSave.PerformClick()
        main.btnClear.PerformClick()
        Assert.Equal("", main.Sec1Head.Text)
        Assert.Equal("", main.Sec2Context.Text)
        Assert.Equal("", main.Sec23End.Text)
        ' Unchecking before Load means the checked state below can only come from the saved file.
        main.chkPreTransM.Checked = False
        main.btnLoad.PerformClick()
        Assert.Equal("AA", main.Sec1Head.Text)
        Assert.Equal("48 69", main.Sec2Context.Text)
        Assert.Equal("FE", main.Sec23End.Text)
        Assert.True(main.chkPreTransM.Checked)
    End Sub

    <Fact>
    Sub ImportPutsTheFileInTheChosenSection()
        ' A new folder under a random name keeps this test's file apart from any other.
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim source = IO.Path.Combine(folder, "in.bin")
        IO.File.WriteAllBytes(source, New Byte() {&H10, &HFF})
        main.rbSec3.Checked = True
        main.Sec3Context.Text = "01"
        main.OpenFileDialog1.FileName = source
        ' The open dialog is modal, so it is answered before Import is clicked.
        AcceptFileDialog()
        main.btnImport.PerformClick()
        ' Import appends to what the box already held: 01 followed by the file's 10 FF.
        Assert.Equal("01 10 FF ", main.Sec3Context.Text)
        Assert.Equal(New Byte() {1, &H10, &HFF}, Field(main, "bData3"))
        IO.File.WriteAllBytes(source, New Byte() {})  ' the import let the file go
        ' Cancel imports nothing, not the last file again.
        WhenShown(Function(f) f.Text = "Open", Sub(f) f.Close())
        main.btnImport.PerformClick()
        Assert.Equal("01 10 FF ", main.Sec3Context.Text)
    End Sub

    <Fact>
    Sub ChecksumsOfSectionsTotalAndReceived()
        FillTwoSections()
        main.Sec2Head.Text = "01"
        main.btnSecChkSum.PerformClick()
        ' Section 1 sums AA+01+02+BB = 0x168, shown as its low byte 68. Section 2 sums 01+48+69 =
        ' 0xB2.
        Assert.Equal("68", main.txtChkSum1.Text)
        Assert.Equal("B2", main.txtChkSum2.Text)
        main.btnTotalCS.PerformClick()
        ' 0x168 + 0xB2 = 0x21A, whose low byte is 1A.
        Assert.Equal("1A", main.txtTotalCS.Text)

        Dim receive As frmDataReceive = Field(main, "frmReceive")
        ' This feeds bytes to the receive path directly, with no port open.
        CallPrivate(main, "AppendSafeReceive", New Object() {New Byte() {&H48, &H69, &HFF}})
        Assert.Equal("48 69 FF ", receive.txtReceive.Text)
        receive.btnTotalCS.PerformClick()
        ' 48+69+FF = 0x1B0, low byte B0.
        Assert.Equal("B0", receive.txtChkSum.Text)
        receive.rbReceive_A.Checked = True
        Assert.StartsWith("Hi", receive.txtReceive.Text)
        receive.btnReceiveClear.PerformClick()
        Assert.Equal("", receive.txtReceive.Text)
        ' Clearing empties the shared received-bytes memory, not only the text box.
        Assert.Empty(pReceive.RbData)
    End Sub

    <Fact>
    Sub ReceivedBytesGoThroughTheCodePageViewAndClearThere()
        ' Big5 A4 A4 is 中: from the code-page view it shows as Traditional.
        Dim receive As frmDataReceive = Field(main, "frmReceive")
        CallPrivate(main, "AppendSafeReceive", New Object() {New Byte() {&HA4, &HA4}})
        receive.rbReceive_V.Checked = True
        receive.rbReceive_T.Checked = True
        Assert.Equal("中", receive.txtReceive.Text)
        ' A code-page change redraws only the code-page view.
        receive.rbReceive_A.Checked = True
        Dim shown = receive.txtReceive.Text
        ' In the ASCII view a code-page change must leave the text as it was.
        receive.cmbUniversal.SelectedIndex = 0
        Assert.Equal(shown, receive.txtReceive.Text)
        receive.rbReceive_V.Checked = True
        receive.btnReceiveClear.PerformClick()
        ' After a clear in the code-page view, a code-page change must not draw the old bytes
        ' again.
        receive.cmbUniversal.SelectedIndex = 23
        Assert.Equal("", receive.txtReceive.Text)
    End Sub

    <Fact>
    Sub HelpOkFormatsEveryHexBox()
        main.Sec1Head.Text = "1"
        main.Sec2Context.Text = "0A0B"
        ' btnFormat shows DialogHelp modally; its OK formats every hex box: "1" becomes "01" and
        ' "0A0B" becomes "0A 0B".
        WhenShown(Function(f) TypeOf f Is DialogHelp, Sub(f) CType(f, DialogHelp).OK_Button.PerformClick())
        main.btnFormat.PerformClick()
        Assert.Equal("01", main.Sec1Head.Text)
        Assert.Equal("0A 0B", main.Sec2Context.Text)
    End Sub

    <Fact>
    Sub BigContextIntroductionAndAboutOpen()
        For Each open In {New Action(Sub() main.btnFmBig.PerformClick()),
                          New Action(Sub() main.HelpToolStripMenuItem.PerformClick()),
                          New Action(Sub() main.AAboutToolStripMenuItem.PerformClick())}
            Dim shown As Form = Nothing
            ' The main window and the receive window are already open, so only the form this
            ' button opens fits. It is recorded and closed so the loop can go on.
            WhenShown(Function(f) f IsNot main AndAlso Not TypeOf f Is frmDataReceive,
                      Sub(f)
                          shown = f
                          f.Close()
                      End Sub)
            open()
            Assert.NotNull(shown)
        Next
    End Sub
End Class
