''' <summary>
''' The port settings of the main window. The combo indices are those that btnOpen_Click reads
''' from RSettings; baud index 20 takes the rate typed beside it.
''' </summary>
Public Class frmSetting

    ''' <summary>
    ''' Load fills the controls from RSettings, so each opening shows the last choice that OK kept.
    ''' ShowSettings is overridable, so frmSetting2 reuses this handler to show its ...2 members
    ''' instead.
    ''' </summary>
    Private Sub frmSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowSettings()
    End Sub

    ''' <summary>
    ''' KeepSettings runs from this click. The Load handler above only reads, so opening and closing
    ''' the dialog without OK changes nothing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        KeepSettings()
    End Sub

    Protected Overridable Sub ShowSettings()
        cmbCOMn.SelectedIndex = RSettings.cmbComnSelectedIndex
        cmbBaud.SelectedIndex = RSettings.cmbBaudSelectedIndex
        cmbParity.SelectedIndex = RSettings.cmbParitySelectedIndex
        cmbDataBits.SelectedIndex = RSettings.cmbDataBitsSelectedIndex
        cmbStopBits.SelectedIndex = RSettings.cmbStopBitsSelectedIndex
        cmbHandShaking.SelectedIndex = RSettings.cmbHandShakingSelectedIndex
        txtDefineSelf.Text = CStr(RSettings.intDefineSelf)
        chkAutoLoad.Checked = My.Settings.AutoLoad
    End Sub

    Protected Overridable Sub KeepSettings()
        RSettings.cmbComnSelectedIndex = cmbCOMn.SelectedIndex
        RSettings.cmbBaudSelectedIndex = cmbBaud.SelectedIndex
        RSettings.cmbParitySelectedIndex = cmbParity.SelectedIndex
        RSettings.cmbDataBitsSelectedIndex = cmbDataBits.SelectedIndex
        RSettings.cmbStopBitsSelectedIndex = cmbStopBits.SelectedIndex
        RSettings.cmbHandShakingSelectedIndex = cmbHandShaking.SelectedIndex
        ' Val reads only the leading number, so "250000" gives 250000 and text without one gives
        ' 0. A number past Integer's range makes CInt throw.
        RSettings.intDefineSelf = CInt(Val(txtDefineSelf.Text))
        RSettings.blnAutoLoad = chkAutoLoad.Checked

        ' SecLoad reads these back at the next start when AutoLoad is on.
        My.Settings.cmbCOMnSelectedIndex = cmbCOMn.SelectedIndex
        My.Settings.cmbBaudSelectedIndex = cmbBaud.SelectedIndex
        My.Settings.cmbParitySelectedIndex = cmbParity.SelectedIndex
        My.Settings.cmbDataBitsSelectedIndex = cmbDataBits.SelectedIndex
        My.Settings.cmbStopBitsSelectedIndex = cmbStopBits.SelectedIndex
        My.Settings.cmbHandShakingSelectedIndex = cmbHandShaking.SelectedIndex
        My.Settings.AutoLoad = chkAutoLoad.Checked
        ' Save writes these values to the user settings file, where a new settings instance reads
        ' them back, as BuildTests checks.
        My.Settings.Save()
    End Sub

End Class
