''' <summary>The main window's jobs, through its controls and handlers.</summary>
Public Class MainTests
    Implements IDisposable

    Private main As New frmMultiSection

    Sub New()
        Fresh()
        main.Show()
        Application.DoEvents()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In New Collections.ArrayList(Application.OpenForms)
            f.Close()
        Next
    End Sub

    Private Sub FillTwoSections()
        main.Sec1Head.Text = "AA"
        main.Sec1Context.Text = "01 02"
        main.Sec1End.Text = "BB"
        main.Sec2Context.Text = "48 69"
    End Sub

    <Fact>
    Sub StartWithAutoLoadBringsBackSectionsModesAndPortSettings()
        FillTwoSections()
        main.btnContextMode.PerformClick()
        main.btnSave.PerformClick()
        Dim settings As New frmSetting
        settings.Show()
        settings.cmbBaud.SelectedIndex = 11
        settings.chkAutoLoad.Checked = True
        settings.btnOK.PerformClick()
        main.Close()
        RSettings = New privateModule.RSSettings

        main = New frmMultiSection
        main.Show()
        Assert.Equal("AA", main.Sec1Head.Text)
        Assert.Equal("01 02", main.Sec1Context.Text)
        Assert.Equal("Hi", main.Sec2Context.Text)
        Assert.Equal("Not_Binary Context", main.btnContextMode.Text)
        Assert.True(main.rbSend_A.Checked)
        Assert.Equal(11, RSettings.cmbBaudSelectedIndex)
        Assert.True(CType(Field(main, "frmReceive"), Form).Visible)
    End Sub

    <Fact>
    Sub TypingKeepsHexPairsAndEnterStoresTheSection()
        TypeInto(main, main.Sec1Head, "AAB")
        Assert.Equal("AA B", main.Sec1Head.Text)
        TypeInto(main, main.Sec1Context, "0102", Keys.Enter)
        Assert.Equal("01 02", main.Sec1Context.Text)
        Assert.Equal(New Byte() {1, 2}, Field(main, "bData1"))

        main.btnContextMode.PerformClick()
        TypeInto(main, main.Sec2Context, "Hi")
        Assert.Equal("Hi", main.Sec2Context.Text)
        Assert.Equal(New Byte() {&H48, &H69}, Field(main, "bData2"))
    End Sub

    <Fact>
    Sub CtrlVFromTheKeyboardPastesIntoAContextBoxAsPairs()
        ' The box reads Ctrl from the live keyboard, so the keys come from the X server.
        Clipboard.SetText("0a0b0c")
        main.Activate()
        main.Sec6Context.Focus()
        Dim at = main.Sec6Context.PointToScreen(New Drawing.Point(5, 5))
        Process.Start("xdotool", $"mousemove {at.X} {at.Y} key ctrl+v").WaitForExit()
        Assert.True(Pump(Function() main.Sec6Context.Text = "0a 0b 0c"), main.Sec6Context.Text)
    End Sub

    <Fact>
    Sub ContextModeAndEncodingButtonsConvertTheContext()
        main.Sec1Context.Text = "48 69"
        main.btnContextMode.PerformClick()
        Assert.Equal("Not_Binary Context", main.btnContextMode.Text)
        Assert.Equal("Hi", main.Sec1Context.Text)

        WhenShown(Function(f) TypeOf f Is frmSelect, Sub(f)
                                                         CType(f, frmSelect).rdTraditional.Checked = True
                                                         CType(f, frmSelect).Button1.PerformClick()
                                                     End Sub)
        main.rbSend_U.Checked = True
        Assert.Equal("48 69", main.Sec1Context.Text)

        main.btnContextMode.PerformClick()
        Assert.Equal("Now is Binary Context", main.btnContextMode.Text)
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
        main.Sec23End.Text = "FE"
        main.chkPreTransM.Checked = True
        main.btnSave.PerformClick()
        main.btnClear.PerformClick()
        Assert.Equal("", main.Sec1Head.Text)
        Assert.Equal("", main.Sec2Context.Text)
        Assert.Equal("", main.Sec23End.Text)
        main.chkPreTransM.Checked = False
        main.btnLoad.PerformClick()
        Assert.Equal("AA", main.Sec1Head.Text)
        Assert.Equal("48 69", main.Sec2Context.Text)
        Assert.Equal("FE", main.Sec23End.Text)
        Assert.True(main.chkPreTransM.Checked)
    End Sub

    <Fact>
    Sub ImportPutsTheFileInTheChosenSection()
        Dim source = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(source, New Byte() {&H10, &HFF})
        main.rbSec3.Checked = True
        main.Sec3Context.Text = "01"
        main.OpenFileDialog1.FileName = source
        WhenShown(Function(f) f.Text = "Open", Sub(f) f.Close())
        main.btnImport.PerformClick()
        Assert.Equal("01 10 FF ", main.Sec3Context.Text)
        Assert.Equal(New Byte() {1, &H10, &HFF}, Field(main, "bData3"))
    End Sub

    <Fact>
    Sub ChecksumsOfSectionsTotalAndReceived()
        FillTwoSections()
        main.btnSecChkSum.PerformClick()
        Assert.Equal("68", main.txtChkSum1.Text)
        Assert.Equal("B1", main.txtChkSum2.Text)
        main.btnTotalCS.PerformClick()
        Assert.Equal("19", main.txtTotalCS.Text)

        Dim receive As frmDataReceive = Field(main, "frmReceive")
        CallPrivate(main, "AppendSafeReceive", New Object() {New Byte() {&H48, &H69, &HFF}})
        Assert.Equal("48 69 FF ", receive.txtReceive.Text)
        receive.btnTotalCS.PerformClick()
        Assert.Equal("B0", receive.txtChkSum.Text)
        receive.rbReceive_A.Checked = True
        Assert.StartsWith("Hi", receive.txtReceive.Text)
        receive.btnReceiveClear.PerformClick()
        Assert.Equal("", receive.txtReceive.Text)
        Assert.Empty(pReceive.RbData)
    End Sub

    <Fact>
    Sub HelpOkFormatsEveryHexBox()
        main.Sec1Head.Text = "1"
        main.Sec2Context.Text = "0A0B"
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
