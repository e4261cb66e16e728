''' <summary>The start, the settings and the dialogs that the build issue fills.</summary>
Public Class BuildTests

    ''' <summary>
    ''' Each test gets a new instance, so Fresh runs before every test.
    ''' </summary>
    Sub New()
        Fresh()
    End Sub

    <Fact>
    Sub MainWindowOpensWithItsDataReceiveWindow()
        Dim app As New App.MyApplication
        ' OnCreateMainForm is not public, so it is called by reflection, and the MainForm it sets
        ' is read back the same way.
        CallPrivate(app, "OnCreateMainForm")
        Dim main = Assert.IsType(Of frmMultiSection)(app.GetType().GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(app))
        main.Show()
        Application.DoEvents()
        ' The main window holds its receive window in the private field frmReceive, and showing
        ' the main window must show it too.
        Dim receive As frmDataReceive = Field(main, "frmReceive")
        Assert.True(receive.Visible)
        main.Close()
    End Sub

    <Fact>
    Sub SavedSettingIsReadBackByANewInstance()
        App.Settings.Sec1Head = "0A 0B"
        App.Settings.hBC = Drawing.Color.Yellow
        App.Settings.cRbSendMain = "T"c
        App.Settings.Save()
        ' A new instance reads the saved file, not App.Settings' values in memory.
        Dim again As New App.MySettings
        Assert.Equal("0A 0B", again.Sec1Head)
        Assert.Equal(Drawing.Color.Yellow.ToArgb(), again.hBC.ToArgb())
        Assert.Equal("T"c, again.cRbSendMain)
        ' A setting that this run never read keeps its value through the save.
        Assert.Equal("23", again.cmbUniversalM)
    End Sub

    <Fact>
    Sub SettingDialogChoiceReachesRSettingsAndTheSettings()
        Dim dlg As New frmSetting
        dlg.Show()
        dlg.cmbCOMn.SelectedIndex = 1
        dlg.cmbBaud.SelectedIndex = 11
        dlg.cmbParity.SelectedIndex = 2
        dlg.cmbDataBits.SelectedIndex = 1
        dlg.cmbStopBits.SelectedIndex = 2
        dlg.cmbHandShaking.SelectedIndex = 3
        dlg.chkAutoLoad.Checked = True
        dlg.btnOK.PerformClick()
        dlg.Close()
        ' COM, baud and handshaking are checked in RSettings and the rest in a new settings
        ' instance, since KeepSettings writes both.
        Assert.Equal(1, RSettings.cmbComnSelectedIndex)
        Assert.Equal(11, RSettings.cmbBaudSelectedIndex)
        Assert.Equal(3, RSettings.cmbHandShakingSelectedIndex)
        Dim saved As New App.MySettings
        Assert.Equal(2, saved.cmbParitySelectedIndex)
        Assert.Equal(1, saved.cmbDataBitsSelectedIndex)
        Assert.Equal(2, saved.cmbStopBitsSelectedIndex)
        Assert.True(saved.AutoLoad)

        ' The Big Context dialog keeps its own ...2 choice and shows it when opened again.
        Dim big As New frmSetting2
        big.Show()
        ' Index 20 takes the typed rate, 250000.
        big.cmbBaud.SelectedIndex = 20
        big.txtDefineSelf.Text = "250000"
        big.btnOK.PerformClick()
        big.Close()
        Assert.Equal(20, RSettings.cmbBaudSelectedIndex2)
        Assert.Equal(250000, RSettings.intDefineSelf2)
        ' The main dialog's baud index, 11 from above, is untouched by the Big Context one.
        Assert.Equal(11, RSettings.cmbBaudSelectedIndex)
        Dim shown As New frmSetting2
        shown.Show()
        ' A new dialog reads the ...2 member back through the overriding ShowSettings.
        Assert.Equal(20, shown.cmbBaud.SelectedIndex)
        shown.Close()
    End Sub

    <Fact>
    Sub AboutBoxAndDialogHelpCloseWithTheirResult()
        WhenShown(Function(f) TypeOf f Is AboutBox1, Sub(f) CType(f, AboutBox1).OKButton.PerformClick())
        ' The About box's OK button closes it with Cancel as its result.
        Assert.Equal(DialogResult.Cancel, App.MyProject.Forms.AboutBox1.ShowDialog())
        Assert.Equal("RS-232 Communication", App.MyProject.Forms.AboutBox1.LabelProductName.Text)
        Assert.Equal("Version 1.0.0.0", App.MyProject.Forms.AboutBox1.LabelVersion.Text)

        WhenShown(Function(f) TypeOf f Is DialogHelp, Sub(f) CType(f, DialogHelp).OK_Button.PerformClick())
        ' DialogHelp's buttons give OK and Cancel.
        Assert.Equal(DialogResult.OK, New DialogHelp().ShowDialog())
        WhenShown(Function(f) TypeOf f Is DialogHelp, Sub(f) CType(f, DialogHelp).Cancel_Button.PerformClick())
        Assert.Equal(DialogResult.Cancel, New DialogHelp().ShowDialog())
    End Sub
End Class
