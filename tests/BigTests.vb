''' <summary>The Big Context window's own jobs, through its controls and handlers.</summary>
Public Class BigTests
    Implements IDisposable

    Private ReadOnly big As New frmBig

    Sub New()
        Fresh()
        big.Show()
        Application.DoEvents()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        big.Close()
    End Sub

    ''' <summary>What arrives from the port, through the window's own receive path.</summary>
    Private Sub Receive(ParamArray bytes() As Byte)
        CallPrivate(big, "AppendSafeReceive", New Object() {bytes})
    End Sub

    <Fact>
    Sub TypingHexInBinaryModeKeepsPairs()
        big.btnEdit.PerformClick()
        TypeInto(big, big.rtxSend, "0A1B2")
        Assert.Equal("0A 1B 2", big.rtxSend.Text)
    End Sub

    <Fact>
    Sub AsciiTextTurnsToBinaryAndBackWithItsHighlight()
        big.rbSend_A.Checked = True
        big.btnEdit.PerformClick()
        TypeInto(big, big.rtxSend, "Hi!")
        big.rtxSend.Select(1, 1)
        big.ColorDialog1.Color = Drawing.Color.Yellow
        WhenShown(Function(f) f.Text = "Color", Sub(f) f.Close())
        big.tsColorButton.PerformClick()

        big.rbSend_B.Checked = True
        Assert.Equal("48 69 21 ", big.rtxSend.Text)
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
        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         Dim pick = CType(f, frmSelect)
                                                         pick.rdTraditional.Checked = True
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
    Sub ImportShowsTheFilesBytesAndExportWritesThem()
        Dim source = IO.Path.GetTempFileName()
        Dim target = IO.Path.GetTempFileName() & ".bin"
        IO.File.WriteAllBytes(source, New Byte() {0, &H7F, &HFF})
        big.rbSend_A.Checked = True
        big.OpenFileDialog1.FileName = source
        WhenShown(Function(f) f.Text = "Open", Sub(f) f.Close())
        big.btnImport.PerformClick()
        Assert.True(big.rbSend_B.Checked)
        Assert.Equal("00 7F FF ", big.rtxSend.Text)

        big.SaveFileDialog1.FileName = target
        WhenShown(Function(f) f.Text = "Save As", Sub(f) f.Close())
        big.btnExport.PerformClick()
        Assert.Equal(New Byte() {0, &H7F, &HFF}, IO.File.ReadAllBytes(target))
    End Sub

    <Fact>
    Sub SaveAllThenLoadAllRestoresTheBoxItsModeAndHighlight()
        big.rbSend_A.Checked = True
        big.rtxSend.Text = "Hello"
        big.rtxSend.Select(1, 3)
        big.ColorDialog1.Color = Drawing.Color.Cyan
        WhenShown(Function(f) f.Text = "Color", Sub(f) f.Close())
        big.tsColorButton.PerformClick()
        big.chkAutoLoadMain.Checked = True
        big.btnSave.PerformClick()
        big.Close()

        Dim again As New frmBig
        again.Show()
        Try
            Assert.Equal("Hello", again.rtxSend.Text)
            Assert.True(again.rbSend_A.Checked)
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
        Assert.Equal("7A", big.txtSenderSum.Text)
        Receive(&H10, &H20, &HF0)
        big.btnTotalCS.PerformClick()
        Assert.Equal("20", big.txtChkSum.Text)
    End Sub

    <Fact>
    Sub ReceivedBytesShowInBinaryThenInAscii()
        Receive(&H48, &H69, &H21)
        Assert.Equal("48 69 21 ", big.txtReceive.Text)
        big.rbReceive_A.Checked = True
        Assert.Equal("Hi!", big.txtReceive.Text)
    End Sub

    <Fact>
    Sub HeadSettingKeepsPairsAndIsSavedLoadedAndCleared()
        WhenShown(Function(f) TypeOf f Is frmHead,
                  Sub(f)
                      Dim head = CType(f, frmHead)
                      TypeInto(head, head.txtAddHead, "AABB", Keys.Left, Keys.Left, "CD")
                      Assert.Equal("AA CD BB", head.txtAddHead.Text)
                      head.chkAddHead.Checked = True
                      head.btnSave.PerformClick()
                      head.blnClear.PerformClick()
                      Assert.Equal("", Heads.strHead)
                      head.btnLoad.PerformClick()
                      head.OK_Button.PerformClick()
                  End Sub)
        big.btnHE.PerformClick()
        Assert.True(Heads.blnAddHead)
        Assert.Equal("AA CD BB", Heads.strHead)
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
        Assert.NotNull(shown)
    End Sub
End Class
